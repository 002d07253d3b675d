Module modOFDB


    Public Function GetNetMovieList(ByVal SearchStatement As String, Optional ByRef ListView As ListView = Nothing, Optional ByRef Statuslabel As Label = Nothing) As Collection
        '*****************************************************************************************************
        'Date:   22.08.2007
        'Purpose: Fills a listview with movies given by the ofDB search
        'Inputs:  SearchStatement<string>: Contains what to search for
        '         ListView<system.windows.forms.listview>: Contains the listview that gets filled
        '         Statuslabel<System.Windows.Forms.Label>: Contains the label that displays the
        '                                                  importing progress
        'Returns: <Collection>: Returns a Collection which uses dynamic keys
        '                       Returns Empty Collection if no movie was found
        '*****************************************************************************************************
        Dim searchURL As String = "http://www.ofdb.de/view.php?page=suchergebnis&SText=" & Uri.EscapeDataString(SearchStatement) & "&Kat=All"
        Dim searchPostdata As String = "SText=" & Uri.EscapeDataString(SearchStatement) & "&Kat=Titel"
        Dim tmpList As New Collection
        Dim Download As String
        Dim Position As Integer = 0
        Dim StartLoc As String, EndLoc As String
        Dim tmpHref As String
        Dim errMovieCounter As Integer = 0
        Dim EntryParts As Object


        'Set the statuslabel
        If Statuslabel IsNot Nothing Then Statuslabel.Text = "Suche läuft ..." & vbNewLine & "Suchanfrage ..."
        ' Lets the label repaint before the download blocks the UI thread.
        Application.DoEvents()

        Download = modDownloader.Download(searchURL, searchPostdata)

        'clear the list
        If ListView IsNot Nothing Then ListView.Items.Clear()

        'Set some vars
        Position = 0
        ' The attribute name goes in and the found attribute value comes back in the same
        ' variable, so it has to be set to "href" again before every search.
        tmpHref = "href"
        errMovieCounter = 0
        'Search fot the first startTag
        StartLoc = GetXMLTag(Download, "a", " href=""view.php?page=film&fid=*", tmpHref, 0, Position, Position)
        'If a Starttag was found, continue the loop
        'If no, the do-while loop will end
        Do While StartLoc <> ""
            ' The number shown is the count of entries parsed so far.
            If Statuslabel IsNot Nothing Then Statuslabel.Text = "Suche läuft ..." & vbNewLine & "Analysiere Daten (" & errMovieCounter & ") ..."
            Application.DoEvents()

            'Cleans the MovieID
            tmpHref = Right(tmpHref, Len(tmpHref) - Len("view.php?page=film&fid="))
            ' Val keeps only the leading digits, so a rest like "4711&x" becomes "4711". This
            ' cleaned ID is the key for both the collection and the ListView item, and
            ' Collection.Add raises an error if the same key is added twice.
            tmpHref = Val(tmpHref)

            'Split the entry into its parts
            EntryParts = StartLoc.Split("</()".ToCharArray)
            'Get the Name of the Movie
            Dim tmpMovieName = Left(StartLoc, InStr(StartLoc, "<font size=""1"">") - 1)

            'Add the movie to the collection
            tmpList.Add(tmpHref & "¬" & EntryParts(0) & "¬" & EntryParts(2) & "¬" & EntryParts(5), tmpHref)
            'Fill the listview if it is given
            If ListView IsNot Nothing Then
                ' Columns come from split parts 0, 2 and 5, so each entry must split into at least
                ' six parts.
                ListView.Items.Add(tmpHref, Trim(EntryParts(0)), "")
                ListView.Items(tmpHref).SubItems.Add(Trim(EntryParts(2)))
                ListView.Items(tmpHref).SubItems.Add(Trim(EntryParts(5)))
                'Add the ID to the listview
                ListView.Items(tmpHref).SubItems.Add(tmpHref)
            End If

            'Set the next movie ErrorCounter
            errMovieCounter += 1

            'Search for the next movie
            tmpHref = "href"
            StartLoc = GetXMLTag(Download, "a", " href=""view.php?page=film&fid=*", tmpHref, 0, Position, Position)
        Loop

        ' Empty when no film link was found in the result page.
        Return tmpList
    End Function
    Public Function GetMovieInfoByID(ByVal ID As String) As MovieInfo
        '*****************************************************************************************************
        'Date:   23.08.2007
        'Purpose: Gets the information about a specified movie ID
        'Inputs:  ID<string>: Contains the ID of the movie
        'Returns: <MovieInfo>: Contains all the information about a specified movie
        '*****************************************************************************************************
        Dim filmPostdata As String = "page=film&fid=" & ID
        Dim tmpMovie As New MovieInfo
        Dim tmpSrc As String
        Dim tmpDownload As String = ""
        Dim Download As String
        Dim Position As Integer
        Dim tmpRefference As String
        Dim StartLoc As String
        Dim Counter
        Dim Value, Value2

        'Generate the URL and download the source
        Download = modDownloader.Download("http://www.ofdb.de/view.php?", filmPostdata)
        'Set the ID
        tmpMovie.ID = ID
        '*********************************************************************************************
        'Some movies have some additional information that should be checked and added if given:
        '-List of entries (e.g. Fight Club -> Fight Club / Fight Club -- Rules )
        '-Links to other movies
        '-Reccomentations

        'Get the real URL of the Movie
        Position = InStr(Download, "<b>Inhalt:</b>")
        tmpRefference = "href"
        StartLoc = GetXMLTag(Download, "a", "*", tmpRefference, 0, Position, 0)
        ' The base URL is passed separately, so only the query part is kept.
        tmpRefference = Replace(tmpRefference, "view.php?", "")
        'Download the page of the real URL
        StartLoc = modDownloader.Download("http://www.ofdb.de/view.php?", tmpRefference)

        '**********************************************************************************************
        'Get the descriptipon
        StartLoc = GetXMLTag(StartLoc, "font", "*class=""Blocksatz""", tmpDownload, 0, 0, 0)
        'Format the result
        Position = InStr(StartLoc, "<br><br>")
        ' InStr is 1-based and "<br><br>" is 8 characters long, so dropping Position + 7
        ' characters removes everything up to and including the marker. With the marker at 5, the
        ' first 12 characters are dropped.
        StartLoc = Right(StartLoc, Len(StartLoc) - Position - 7)
        StartLoc = Replace(StartLoc, "<br>", vbNewLine)
        'save it
        tmpMovie.Description = ReplaceUml(StartLoc)


        '**********************************************************************************************
        'Get the "heading" informations
        '-Name
        '-Original Name
        '-Year
        '-Director
        'Get the name of the movie
        Position = InStr(Download, "Eintrag in der IMDb anzeigen")
        'Find the first occurence of <b></b> (when serching from the beginning of the article
        ReDim tmpMovie.Names(0)
        ' Names always holds exactly one entry here.
        tmpMovie.Names(0) = GetXMLTag(Download, "b", "", "", 0, Position, 0)


        'Get the original Name of the movie
        Position = InStr(Download, "Originaltitel:")
        StartLoc = GetXMLTag(Download, "b", "", "", 0, Position, 0)
        Value = GetXMLTag(StartLoc, "a", "", "", 0, 0, 0)
        ' Uses the link text when the value is a link, otherwise the plain bold text.
        tmpMovie.Original = ReplaceUml(IIf(Value <> "", Value, StartLoc))


        'Get the countries
        Position = InStr(Download, "Herstellungsland:")
        StartLoc = GetXMLTag(Download, "b", "", "", 0, Position, 0)
        'Serach for the first occurence of the Country
        Value = GetXMLTag(StartLoc, "a", "*", "", 0, 0, 0)
        Value2 = ""
        Counter = 0
        'Loop through all occurences of the Country
        Do While Value IsNot Nothing
            ' Joins the countries with "; ", for example "A; B". No separator is added before the
            ' first one.
            Value2 = Value2 & (IIf(Value2 = "", "", "; ") & Value)
            Counter += 1
            Value = GetXMLTag(StartLoc, "a", "*", "", Counter, 0, 0)
        Loop
        tmpMovie.Country = ReplaceUml(Value2)


        'Get the year
        Position = InStr(Download, "Erscheinungsjahr:")
        StartLoc = GetXMLTag(Download, "b", "", "", 0, Position, 0)
        Value = GetXMLTag(StartLoc, "a", "", "", 0, 0, 0)
        tmpMovie.Year = ReplaceUml(IIf(Value <> "", Value, StartLoc))


        'Get the Director
        Position = InStr(Download, "Regie:")
        StartLoc = GetXMLTag(Download, "b", "", "", 0, Position, 0)
        Value = GetXMLTag(StartLoc, "a", "", "", 0, 0, 0)
        tmpMovie.Director = ReplaceUml(IIf(Value <> "", Value, StartLoc))
        '**********************************************************************************************


        'Get the Actors
        Position = InStr(Download, "Darsteller:")
        StartLoc = GetXMLTag(Download, "b", "", "", 0, Position, 0)
        Value = GetXMLTag(StartLoc, "a", "*", "", 0, 0, 0)
        Counter = 0
        Do While Value IsNot Nothing
            If tmpMovie.Actors Is Nothing Then ReDim tmpMovie.Actors(0)
            ' Grows the array only when the last slot is already filled, so the single empty slot
            ' from the first ReDim is used first.
            If tmpMovie.Actors(UBound(tmpMovie.Actors)) <> "" Then ReDim Preserve tmpMovie.Actors(UBound(tmpMovie.Actors) + 1)
            tmpMovie.Actors(UBound(tmpMovie.Actors)) = ReplaceUml(Value)
            Counter += 1
            Value = GetXMLTag(StartLoc, "a", "*", "", Counter, 0, 0)
        Loop


        'Get the Genres
        Position = InStr(Download, "Genre(s):")
        StartLoc = GetXMLTag(Download, "b", "", "", 0, Position, 0)
        Value = GetXMLTag(StartLoc, "a", "*", "", 0, 0, 0)
        Counter = 0
        Do While Value IsNot Nothing
            If tmpMovie.Genres Is Nothing Then ReDim tmpMovie.Genres(0)
            ' Same growth rule as for the actors.
            If tmpMovie.Genres(UBound(tmpMovie.Genres)) <> "" Then ReDim Preserve tmpMovie.Genres(UBound(tmpMovie.Genres) + 1)
            tmpMovie.Genres(UBound(tmpMovie.Genres)) = ReplaceUml(Value)
            Counter += 1
            Value = GetXMLTag(StartLoc, "a", "*", "", Counter, 0, 0)
        Loop


        'Get the cover URL
        tmpSrc = "src"
        StartLoc = GetXMLTag(Download, "img", "*src=""images/film/*", tmpSrc, 0, 0, 0)
        ' The image source is relative, so the site root is put in front of it.
        tmpMovie.Cover = "http://www.ofdb.de/" & tmpSrc

        'returns the information
        GetMovieInfoByID = tmpMovie
        tmpMovie = Nothing
    End Function


End Module
