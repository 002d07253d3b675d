Imports System.Math
Imports System.IO

''' <summary>
''' Three-step wizard. Panel1 asks for the collection folder, Panel2 shows the download and Panel3
''' lists unclear films. Each Button1 click advances one step.
''' </summary>
Public Class frmAutoInformation

    Dim movs As New System.Collections.ObjectModel.Collection(Of MovieInfo) 'Enthält alle Movies zu Bearbeitung
    ''' <summary>
    ''' Starts at -1 because the Load handler calls Button1_Click, which raises it to 0 and shows
    ''' the first panel.
    ''' </summary>
    Dim tabIdx As Integer = -1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        tabIdx += 1
        Select Case tabIdx
            Case 0
                Panel1.Visible = True
                Panel2.Visible = False
                Panel3.Visible = False
            Case 1
                Panel2.Visible = True
                Panel1.Visible = False
                Panel3.Visible = False
                ' Runs the whole search on the UI thread, and DoEvents inside keeps the progress
                ' labels painting. Returns True only if every searched folder got exactly one
                ' match, and then the wizard closes without showing the third panel.
                If AutomaticSearch() Then
                    MsgBox("Es konnten alle " & movs.Count & " Movies eindeutig identifiziert werden.", MsgBoxStyle.Information)
                    Me.Close()
                    Me.Dispose()
                Else
                    Panel3.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False

                    Me.ListMissing()
                End If
            Case 2
                Me.Close()
                Me.Dispose()

            Case 3
            Case 4
        End Select

    End Sub

    Sub ListMissing()
        ' Fügt die Movies in ein ListView ein, welche nicht eindeutig identifiziert werden konnten
        ListView1.Items.Clear()
        Dim mov As MovieInfo
        For Each mov In movs
            ' State 0 means no search result and 1 means several candidates. 99 and 100 are set by
            ' SaveResult.
            If mov.State = 0 Or mov.State = 1 Then
                ' The item key is the full path, which the next line and ListView1_DoubleClick use
                ' to find the row and the movie again. The text is the part after the last
                ' path separator: "D:\Filme\Alien" shows "Alien".
                ListView1.Items.Add(mov.Path, IO.Path.GetFileName(mov.Path), "")
                ListView1.Items(mov.Path).SubItems.Add(mov.Path)
            End If
        Next

    End Sub

    ' Sucht alle unsprunglichen Verzeichnisse und ladet die Info herunter
    Function AutomaticSearch() As Boolean
        ' A failing statement is skipped and the next one runs, so one unreadable folder does not
        ' end the scan.
        On Error Resume Next
        AutomaticSearch = True
        Dim foundSubDirXML As Integer = 0 ' Enthält die Anzahl der im XML gefundenen Movies
        lblStateTot.Text = "Laden der Verzeichnisse ..."
        pgbStep.Visible = False
        lblStateStep.Visible = False
        Application.DoEvents()

        ' Rohinformationen in movs eintragen
        Dim dir As String
        Dim Dirs As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories(TextBox1.Text)
        If Dirs Is Nothing Then
            MsgBox("Das Verzeichnis konnte nicht gefunden werden.", MsgBoxStyle.Exclamation)
            Return False
        End If
        pgbTot.Maximum = Dirs.Count
        pgbTot.Value = 0
        For Each dir In Dirs
            pgbTot.Value += 1
            Dim mi As New MovieInfo
            Dim list As New System.Collections.ObjectModel.Collection(Of MovieInfo)


            Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
            If files.Count > 0 Then
                ' Only files(0) is read. A folder whose list stays empty is queued with State 0
                ' for the online search.
                AddXMLCollection(list, files(0))
            End If

            If list.Count = 0 Then
                mi.Path = dir
                mi.State = 0
                movs.Add(mi)
            Else
                'XML gefunden
                foundSubDirXML += 1
                list(0).State = 100
                movs.Add(list(0))
            End If
        Next

        ' Movie-Info teil
        lblStateTot.Text = "Movie Informationen herunterladen ..."
        ' Matches the number of AutomaticMovieSearch calls, each of which adds 1: 10 folders with
        ' 3 XML files give 7.
        pgbTot.Maximum = movs.Count - foundSubDirXML
        pgbTot.Value = 0
        lblStateStep.Visible = True
        lblStateStep.Text = "Vorbereitung ..."
        pgbStep.Visible = True
        pgbStep.Value = 0
        ' The step bar is set to 1 through 5 per film across AutomaticMovieSearch and SaveResult.
        pgbStep.Maximum = 6
        Application.DoEvents()

        Panel4.Visible = True
        ' The counters live in the label text. "+= 1" converts that text to a number and back, so
        ' it must stay numeric.
        lblMovDone.Text = 0
        lblMovDoneOK.Text = 0

        Dim mov As MovieInfo
        For Each mov In movs
            Application.DoEvents()
            If mov.ID = 0 Then
                ' Wenn Daten vom XML geladen wurden, dann nicht neu laden.
                Dim res As Boolean = AutomaticMovieSearch(mov)
                ' A single unclear film makes the result False, which opens the manual panel.
                AutomaticSearch = AutomaticSearch And res
                Application.DoEvents()
                lblMovDone.Text += 1
                If res = True Then lblMovDoneOK.Text += 1
                Application.DoEvents()
            End If
        Next

        Beep()
        Return AutomaticSearch
    End Function

    ' Sucht das unsprunglich Verzeichnis und ladet die Info herunter
    ' Hier wirds dann komplizierter.
    Function AutomaticMovieSearch(ByRef mov As MovieInfo) As Boolean
        Dim state As Boolean = True 'Gibt True zurüch, wenn es eindeutig ist.

        Dim path As String = IO.Path.GetFileName(mov.Path)
        lblStateTot.Text = "Movie Informationen herunterladen ... [" & path & "]"

        pgbTot.Value += 1
        pgbStep.Value = 1
        lblStateStep.Text = "Vorbereitung ..."
        Application.DoEvents()

        Dim Search As String = prepareSearch(path)

        pgbStep.Value = 2
        lblStateStep.Text = "Suche ..."
        Application.DoEvents()
        If InStr(Search, " - ") > 0 Then
            ' InStr returns the position of the space before the dash, so the kept text ends in
            ' one space: "alien - die rückkehr" becomes "alien ".
            Search = Strings.Left(Search, InStr(Search, " - "))
        End If

        Dim results As Collection = GetNetMovieList(Search, , lblStateStep)
        mov.Tag = results

        lblStateStep.Text = "Resultate analysieren ..."
        Application.DoEvents()

        If SaveResult(results, mov) Then
            'Fertig
        Else
            ' The full name found nothing, so each word is searched alone. The first word with
            ' exactly one hit is saved.
            If results.Count = 0 Then
                ' Nochmals versuchen
                mov.Tag = New Collection
                Dim searchArr() As String = Split(prepareSearch(path), " ")
                Dim str As String
                For Each str In searchArr
                    pgbStep.Value = 2
                    lblStateStep.Text = "Erweiterte Suche ..."
                    Application.DoEvents()
                    If Len(str) < 3 Or str = "der" Or str = "die" Or str = "das" Or str = "ein" Or str = "the" Then Continue For

                    results = GetNetMovieList(str, , lblStateStep)

                    ' mov.Tag keeps the smallest non-empty list seen, which the manual dialog
                    ' later shows.
                    If CType(mov.Tag, Collection).Count = 0 Or (results.Count < CType(mov.Tag, Collection).Count And results.Count > 0) Then
                        mov.Tag = results 'Die Ergebnisse werden als Tag gespeichert. (Diese Werden im Dialog verwendet)
                    End If

                    If results.Count <> 0 Then
                        If SaveResult(results, mov) Then Return state
                        ' Nicht eindeutig
                        mov.State = 1
                    End If
                Next
            End If
            ' Here results holds the list of the last word searched, which may differ from the
            ' list kept in mov.Tag.
            If results.Count > 1 Then
                ' Mehrere Ergebnisse
                FilterToMaxSim(results, path)
                ' An empty filtered list keeps the candidates stored for the manual dialog.
                If results.Count > 0 Then mov.Tag = results

                If SaveResult(results, mov) Then Return state
                FilterResults(results, path)
                If SaveResult(results, mov) Then Return state
                ' Nicht eindeutig
                state = False
                mov.State = 1
                pgbStep.Value = 3
            Else
                ' Keine Ergebnisse
                state = False
                mov.State = 0
            End If
            state = False
        End If

        Return state
    End Function

    ' Liefert die Ergebnisse, welche am mehrsten mit dem Suchstring übereinstimmmen
    ' unbrükischtig von ihrer reihenfolge
    Function FilterToBestResult(ByRef Results As Collection, ByVal search As String) As Collection
        Dim sim As Object
        Dim maxSimilarity As Long = 0
        FilterToBestResult = New Collection
        Dim result As String
        For Each result In Results
            Dim tSim As Long = 0
            Dim tSimCount As Integer = 0
            For Each w1 As String In Split(result, " ")
                Dim sim_w1 As Long = 0
                For Each w2 As String In Split(search, " ")
                    sim = GetSimilarity(w2, w1)
                    ' Die ähnlichkeit ist die grössere zwischen sim_w1 und sim.
                    sim_w1 = Math.Max(sim_w1, sim)

                Next
                tSim += sim_w1
                tSimCount += 1
            Next

            ' This is the average of each result word's best score against any search word.
            ' Assigning to Long rounds, so scores of 100 and 50 give 75.
            tSim = tSim / tSimCount

            ' maxSimilarity starts at 0, so when every result scores 0 all of them are kept.
            If tSim > maxSimilarity Then
                ' Neuer Wert
                FilterToBestResult = New Collection
                maxSimilarity = tSim
                FilterToBestResult.Add(result)
            ElseIf tSim = maxSimilarity Then
                ' Ober Dubel
                FilterToBestResult.Add(result)
            End If
        Next

    End Function

    ' Filtert das Collection, sodas die werte mit der höchsten Ähnlichkeit überbleiben.
    Public Sub FilterToMaxSim(ByRef results As Collection, ByVal path As String)
        path = prepareSearch(path)

        Dim sim As Object
        ' A candidate must score at least 70 to be kept. If none does, results ends up empty. A
        ' result is added once, even when several of its fields tie the maximum.
        Dim maxSimilarity As Long = 70
        Dim filtered As New Collection
        Dim result As String
        Dim orgResult As Object
        Dim str As String
        For Each result In results
            result = result.ToLower
            orgResult = result
            ' Alles ausser das Dateiverzeichniss aufräumen und bearbeiten!
            result = Strings.Right(result, Len(result) - InStr(result, "¬"))

            For Each str In Split(result, "¬")
                str = prepareSearch(str)

                sim = MaxSim(path, str)

                If sim > maxSimilarity Then
                    ' Neuer Wert
                    filtered = New Collection
                    maxSimilarity = sim
                    filtered.Add(orgResult)
                ElseIf sim = maxSimilarity AndAlso (filtered.Count = 0 OrElse filtered(filtered.Count) <> orgResult) Then
                    ' Ober Dubel
                    filtered.Add(orgResult)
                End If
            Next
        Next
        results = filtered
    End Sub

    Function MaxSim(ByVal str1 As String, ByVal str2 As String)
        MaxSim = GetSimilarity(str1, str2)


        If str1.StartsWith("das ") Then
            ' Only str1 is rearranged, so "the matrix" is also compared as "matrix, the".
            MaxSim = Max(MaxSim, GetSimilarity(str1.Remove(0, 4) & ", das", str2))
        End If
        If str1.StartsWith("der ") Then
            MaxSim = Max(MaxSim, GetSimilarity(str1.Remove(0, 4) & ", der", str2))
        End If
        If str1.StartsWith("die ") Then
            MaxSim = Max(MaxSim, GetSimilarity(str1.Remove(0, 4) & ", die", str2))
        End If
        If str1.StartsWith("ein ") Then
            MaxSim = Max(MaxSim, GetSimilarity(str1.Remove(0, 4) & ", ein", str2))
        End If

        If str1.StartsWith("the ") Then
            MaxSim = Max(MaxSim, GetSimilarity(str1.Remove(0, 4) & ", the", str2))
        End If

        If str1.StartsWith("a ") Then
            MaxSim = Max(MaxSim, GetSimilarity(str1.Remove(0, 2) & ", a", str2))
        End If
    End Function

    ' Bewertet 2 Textstrings wortweise, unabhängig von der Reihenfolge der Wörter.
    ' Jedes Wort wird nach seiner Länge gewichtet.

    Function GetUnorderedSimilarity(ByVal text1, ByVal text2)
        ' Hier wird ein vergleich hergestellt.
        Dim text1_words() As String = Split(text1, " ")
        Dim text2_words() As String = Split(text2, " ")

        Dim allSim As Long = 0
        Dim allLen As Integer = 0
        For Each word1 As String In text1_words
            Dim wordSim As Long = 0
            For Each word2 As String In text2_words
                wordSim = Math.Max(wordSim, GetSimilarity(word1, word2))
            Next
            ' Each word counts by its length: "der pate" against "pate" gives (3 * 0 + 4 * 100) /
            ' 7, about 57.
            allSim += Len(word1) * wordSim
            allLen += Len(word1)
        Next

        Return allSim / allLen

    End Function

    ' Bewertet 2 Textstrings. es wird hier nicht nur auf Gleichheit geprüft, soden auf die grösse der Gleichheit:
    ' die übereinstimmenden Zeichen am Anfang und am Ende werden gezählt und in bezug zur grössten Länge gesetzt.
    Function GetSimilarity(ByVal Text1, ByVal Text2) As Object
        Dim maxLen, cnt, similarity
        Dim cntPRE, cntPOST
        ' For containment, "matrix" within "the matrix" scores 100 / 10 * 6 = 60. An empty Text2
        ' is found at position 1 and scores 0.
        If Text1 = Text2 Then
            similarity = 100
        ElseIf InStr(1, Text1, Text2) Then
            ' Die 2 te Text ist im 1 ten Enthalten
            similarity = 100 / Len(Text1) * Len(Text2)
        ElseIf InStr(1, Text2, Text1) Then
            ' Die 1 te Text ist im 2 ten Enthalten
            similarity = 100 / Len(Text2) * Len(Text1)
        Else
            'Päfix suchen
            cntPRE = 0
            ' The loop ends because equal texts and containment were handled above. Past the end
            ' of the shorter text Mid returns an empty string, which differs from the other text's
            ' character.
            While Mid(Text1, cntPRE + 1, 1) = Mid(Text2, cntPRE + 1, 1)
                cntPRE = cntPRE + 1
            End While

            ' Hier werden die Texte umgedreht, und das Suffix gesucht
            Text1 = StrReverse(Text1)
            Text2 = StrReverse(Text2)

            cntPOST = 0
            While Mid(Text1, cntPOST + 1, 1) = Mid(Text2, cntPOST + 1, 1)
                cntPOST = cntPOST + 1
            End While


            ' Berechen der relation zwischen den übereinstimmenden Zeichen und
            ' der grössten Länge

            cnt = cntPRE + cntPOST

            maxLen = Len(Text1)
            If Len(Text2) > maxLen Then maxLen = Len(Text2)

            ' Prefix and suffix may overlap, so unequal texts can reach 100: "aba" against "abba"
            ' counts 2 + 2 of 4. "star wars" against "star trek" counts 5 of 9, about 56.
            similarity = (100 / maxLen) * cnt

        End If

        Return similarity

    End Function

    'Setzt ein Film der einzigen Suchanfrage Resultaten
    Public Function SaveResult(ByRef results As Collection, ByRef mov As MovieInfo) As Boolean
        ' A failed download or save returns False, so the film is not counted as identified.
        On Error GoTo SaveFailed
        If results.Count = 1 Then
            lblStateStep.Text = "Movie Informationen herunterladen ..."
            pgbStep.Value = 3
            Application.DoEvents()
            ' 99 marks a started download. 100 marks saved details, the same value given to
            ' folders loaded from XML.
            mov.State = 99
            ' Results are VB Collections with base 1. Val reads the leading digits of the entry,
            ' so "12345¬..." gives 12345.
            Dim movid As Integer = Val(results(1))
            Dim tmpMov As MovieInfo
            tmpMov = GetMovieInfoByID(movid)
            tmpMov.Path = mov.Path

            lblStateStep.Text = "Cover herunterladen ..."

            pgbStep.Value = 4
            Application.DoEvents()

            ' Cover herunterladen
            Dim pb As New PictureBox()
            pb.Load(tmpMov.Cover)
            lblStateStep.Text = "Speichern ..."
            pgbStep.Value = 5
            Application.DoEvents()


            ' The cover and the XML are written into the film folder. On the next run
            ' AutomaticSearch reads an *.xml found there instead of searching again.
            pb.Image.Save(IO.Path.Combine(mov.Path, movid & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
            Dim sw As New StreamWriter(IO.Path.Combine(mov.Path, tmpMov.ID & ".xml"), False)
            WriteMovieInfo(sw, tmpMov)
            sw.Close()
            sw.Dispose()

            pb.Dispose()
            pb = Nothing
            sw = Nothing
            ' The caller's movie is replaced only once everything is saved.
            mov = tmpMov
            mov.State = 100
            Return True
        Else
            Return False
        End If
SaveFailed:
        Return False
    End Function

    ' Filtert die Ergebnisse nach der grösste Wortübereinstimmung
    Sub FilterResults(ByRef results As Collection, ByVal path As String)
        ' Hier wird versucht, die am meisten übereinstimmenden Ergebnisse zu ermitteln.
        ' Die Funktion Filter wird solange durchgeführt, bis keine Ergebnisse mehr übrig bleiben.
        ' Die Ergebnisse werden um 1 Anzahl Wörter gefiltert, und den results zugewiesen.
        ' Dabei entstehen aber dan sicher leere results, welches vermieden werden muss.
        Dim flr, newFlr As Collection

        Dim numWords As Integer = 0
        flr = FilterResultsByWords(results, path, numWords)
        ' The required count of shared words rises until no result is left, and the last non-empty
        ' set is kept. Results sharing 3, 2 and 1 words end with the 3-word ones. On empty input
        ' results stays unchanged.
        While flr.Count >= 1
            newFlr = flr
            numWords += 1
            flr = FilterResultsByWords(results, path, numWords)
        End While


        If newFlr IsNot Nothing Then results = newFlr

    End Sub

    ' Bereinigt den Suchstring (Kleinschreibung, Umlaute, Trennzeichen) ...
    Function prepareSearch(ByVal search As String) As String
        search = search.ToLower

        ' The tags are removed only as whole words, so "golden_" keeps its "en_". This runs before
        ' "_" and "." turn into spaces, so " german " is only removed when already surrounded by
        ' spaces.
        search = Regex.Replace(search, "(?<![\p{L}\d])hdtv_", "") 'Auch einmal weg damit
        search = Regex.Replace(search, "(?<![\p{L}\d])ge_", "") ' Auch einmal weg damit
        search = Regex.Replace(search, "(?<![\p{L}\d])en_", "") 'Auch einmal weg damit
        search = Regex.Replace(search, "(?<![\p{L}\d])dvd_", "") 'Auch einmal weg damit
        search = Replace(search, " german ", "") ' Auch einmal weg damit
        ' Umlaute:
        search = Replace(search, "ae", "ä")
        search = Replace(search, "oe", "ö")
        search = Replace(search, "ue", "ü")
        ' Trennzeichen:

        search = Replace(search, ".", " ")
        search = Replace(search, "(", " ")
        search = Replace(search, ")", " ")
        search = Replace(search, "_", " ")

        search = search.Trim


        Return search
    End Function

    ' Filtert die Ergebnisse mithilfe einen Suchstring.
    Function FilterResultsByWords(ByVal results As Collection, ByVal search As String, ByVal numWords As Integer) As Collection
        FilterResultsByWords = New Collection
        search = prepareSearch(search)
        Dim result As String
        For Each result In results
            If CompareByNumWords(result, search) >= numWords Then
                FilterResultsByWords.Add(result)
            End If
        Next

    End Function

    ' Preuft 2 Strings auf übereinstimmmunk der Wörter und liefert die Anzahl Übereinstimmungen zurück.
    Function CompareByNumWords(ByVal str1 As String, ByVal str2 As String) As Integer
        Dim words1() As String = Split(str1, " ")
        Dim words2() As String = Split(str2, " ")
        Dim numSimWords As Integer = 0

        Dim word1, word2 As String
        For Each word1 In words1
            For Each word2 In words2
                ' This is an exact whole-word match. Each word of str1 counts at most once, but
                ' repeated words in str1 each count.
                If word2 = word1 Then
                    numSimWords += 1
                    Exit For
                End If
            Next
        Next

        Return numSimWords
    End Function


    Private Sub frmAutoInformation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ' Behandlung einer manuellen Auflösung
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Try
            ' Name holds the full path set as the key in ListMissing.
            Dim tmpPath As Object = ListView1.SelectedItems(0).Name
            Dim f As New frmGetMovieInfo()
            Dim results As New Collection
            Dim res As MovieInfo = New MovieInfo
            Dim mov As MovieInfo

            Dim tmpStr As String

            Try
                For Each mov In movs
                    If mov.Path = tmpPath Then
                        res = mov
                        Exit For
                    End If
                Next
                ' If no movie matches or Tag holds no Collection, the exception is swallowed and
                ' results stays empty, so the dialog opens without candidates.
                results = res.Tag
            Catch
            End Try


            If results.Count > 0 Then
                ' Ergebnisse als Liste hinzufügen ";"
                f.ListView1.Items.Clear()
                For Each tmpStr In results
                    ' Each entry needs at least four "¬" fields: the ID, then three shown columns.
                    ' The ID is also the row key.
                    Dim tmpArr() As String = Split(tmpStr, "¬")
                    Dim tmpID As Object = tmpArr(0)

                    f.ListView1.Items.Add(tmpID, Trim(tmpArr(1)), "")
                    f.ListView1.Items(tmpID).SubItems.Add(Trim(tmpArr(2)))
                    f.ListView1.Items(tmpID).SubItems.Add(Trim(tmpArr(3)))
                    f.ListView1.Items(tmpID).SubItems.Add(tmpID)

                Next
                f.hideAllPanels()
                f.Panel2.Visible = True

            End If
            f.TextBox1.Text = tmpPath
            f.hideAllPanels()
            f.Panel2.Visible = True
            f.tabIndex = 1


            ' Vorhyrgesuchten Such string benutzen

            Dim tmpName As Object = IO.Path.GetFileName(res.Path)
            f.TextBox2.Text = prepareSearch(tmpName)
            f.Button1.Enabled = False
            ' Only an OK result removes the row. After the last row the wizard closes.
            If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Löschen, da dieses Movie nun aufgelöst wurde
                ListView1.SelectedItems(0).Remove()
            End If

            If ListView1.Items.Count = 0 Then
                ' Funktion wird beendet ! 
                Me.Close()
                Me.Dispose()
            End If
        Catch ex As Exception
            ' Falls in ListView kein Element Enthalte ist, wird dieser Code nicht ausgeführt!
        End Try
    End Sub

    ' Benutzer sucht verzeichniss selber
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        FolderBrowserDialog1.Description = "Bitte geben Sie das Verzeichnis an, in welchem ihre Movies gespeichert sind."
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

End Class
