Imports System.Collections.ObjectModel
Imports MovieCollector

' The OFDB dialog, from the menu and from the command line, and the parsing it rests on,
' through the OFDB stand-in.
Public Class OfdbTests
    Implements IClassFixture(Of OfdbStandIn), IDisposable

    ''' <summary>
    ''' A fresh temporary folder per test; the fixture's OFDB server is started once for the whole
    ''' class.
    ''' </summary>
    Private ReadOnly dir As String = NewTempDir()

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.MovieCollector.My.MyProject.Forms.frmMain = Nothing
        ' Both default forms are reset so the next test opens new ones.
        Global.MovieCollector.My.MyProject.Forms.frmGetMovieInfo = Nothing
        IO.Directory.Delete(dir, True)
    End Sub

    Private Shared Function Keys(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Name).ToArray()
    End Function

    ''' <summary>
    ''' Checks that the cover was saved too, then reads the &lt;id&gt;.xml record, which must hold
    ''' exactly one movie.
    ''' </summary>
    Private Function ReadRecord(ByVal folder As String, ByVal id As Integer) As MovieInfo
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, id & ".jpg")))
        Dim movies As New Collection(Of MovieInfo)
        Database.AddXMLCollection(movies, IO.Path.Combine(folder, id & ".xml"))
        Return movies.Single()
    End Function

    <Fact>
    Sub SearchListsEveryFilmWhoseTitleOrOriginalHoldsTheText()
        Dim list As New ListView()
        Assert.Equal(3, GetNetMovieList("alien", list).Count)
        Assert.Equal({"1001", "1002", "1003"}, Keys(list))
        ' A row's cells are title, original title, year and OFDB id, and the row is keyed by the
        ' id.
        Assert.Equal({"Aliens - Die Rückkehr", "Aliens", "1986", "1002"}, list.Items("1002").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))

        ' The same list is reused; each search replaces the rows of the one before.
        GetNetMovieList("Zurück", list)
        Assert.Equal({"1007"}, Keys(list))
        ' The umlaut and the & must reach the server intact for these single hits.
        GetNetMovieList("Asterix & Obelix gegen", list)
        Assert.Equal({"1009"}, Keys(list))
        ' No hit returns zero and leaves the list empty.
        Assert.Equal(0, GetNetMovieList("xyzzy", list).Count)
        Assert.Empty(list.Items)
    End Sub

    <Fact>
    Sub GetMovieInfoByIdReadsEveryField()
        Dim mov As MovieInfo = GetMovieInfoByID("1001")
        Assert.Equal(1001, mov.ID)
        Assert.Equal({"Alien"}, mov.Names)
        Assert.Equal("Alien", mov.Original)
        Assert.Equal("USA; Großbritannien", mov.Country)
        Assert.Equal(1979, mov.Year)
        Assert.Equal("Ridley Scott", mov.Director)
        Assert.Equal({"Sigourney Weaver", "Tom Skerritt", "John Hurt"}, mov.Actors)
        Assert.Equal({"Horror", "Science-Fiction"}, mov.Genres)
        ' The plot page's <br> breaks come back as vbNewLine.
        Assert.Equal("Der Frachter Nostromo empfaengt auf dem Heimweg ein Notsignal." & vbNewLine &
                     "Die Crew landet auf einem fremden Planeten und bringt ungewollt ein toedliches Wesen an Bord.", mov.Description)
        Assert.Equal("http://www.ofdb.de/images/film/1001.jpg", mov.Cover)
    End Sub

    ' Steps through the dialog as a user would: folder, search, pick, OK.
    Private Shared Sub PickFilm(ByVal dialog As frmGetMovieInfo, ByVal search As String, ByVal id As String)
        dialog.TextBox2.Text = search
        dialog.Button5.PerformClick()
        ' Selecting a row is what enables OK.
        dialog.ListView1.Items(id).Selected = True
        Assert.True(dialog.Button1.Enabled)
        dialog.Button1.PerformClick()
    End Sub

    <Fact>
    Sub DialogFromTheMenuWritesRecordAndCoverIntoTheFolder()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Der Pate")).FullName
        Global.MovieCollector.My.MyProject.Forms.frmMain.InformationenZuVerzeichnisHinzufügenToolStripMenuItem.PerformClick()
        Dim dialog As frmGetMovieInfo = Global.MovieCollector.My.MyProject.Forms.frmGetMovieInfo
        ' The menu opens the dialog without waiting for it, so it is already visible here.
        Assert.True(dialog.Visible)
        dialog.TextBox1.Text = folder
        dialog.Button1.PerformClick()
        Assert.True(dialog.Panel2.Visible)
        ' The folder's name is the proposed search text.
        Assert.Equal("Der Pate", dialog.TextBox2.Text)

        dialog.TextBox2.Text = "xyzzy"
        dialog.Button5.PerformClick()
        Assert.Empty(dialog.ListView1.Items)
        ' With no row selected, OK stays disabled.
        Assert.False(dialog.Button1.Enabled)

        PickFilm(dialog, "pate", "1004")
        ' Saving closes the dialog, and a form shown without ShowDialog is disposed on Close.
        Assert.True(dialog.IsDisposed)
        Dim mov As MovieInfo = ReadRecord(folder, 1004)
        ' The record keeps the chosen folder as its Path.
        Assert.Equal({"Der Pate", "The Godfather", "USA", folder}, {mov.Names(0), mov.Original, mov.Country, mov.Path})
        Assert.Equal({"Marlon Brando", "Al Pacino", "James Caan"}, mov.Actors)
    End Sub

    <Fact>
    Sub CommandLineShowsOnlyTheDialogAndThenEnds()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Das.Boot")).FullName
        ' The arguments that a folder's context-menu entry passes: the folder, then /addmovieinfo.
        Dim start As New ApplicationServices.StartupEventArgs(New ReadOnlyCollection(Of String)({folder, "/addmovieinfo"}))
        Using New DialogAnswerer(Sub(f)
                                     Dim dialog As frmGetMovieInfo = f
                                     ' Startup has already filled in the folder.
                                     Assert.Equal(folder, dialog.TextBox1.Text)
                                     dialog.Button1.PerformClick()
                                     PickFilm(dialog, "boot", "1008")
                                 End Sub)
            RaiseHandler(Global.MovieCollector.My.MyProject.Application, "MyApplication_Startup", start)
        End Using
        ' Cancel is set, so the main window never opens and the program ends after the dialog.
        Assert.True(start.Cancel)
        Assert.Equal("Das Boot", ReadRecord(folder, 1008).Names(0))
    End Sub

End Class
