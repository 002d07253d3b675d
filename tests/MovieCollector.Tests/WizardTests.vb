Imports MovieCollector

' The wizard for many movies, through the OFDB stand-in, and the rules it rests on.
Public Class WizardTests
    Implements IClassFixture(Of OfdbStandIn), IDisposable

    ''' <summary>
    ''' A new instance is built for each test, so each test gets its own dir and wizard; Dispose
    ''' deletes dir with everything the wizard wrote into it.
    ''' </summary>
    Private ReadOnly dir As String = NewTempDir()
    Private ReadOnly wizard As New frmAutoInformation()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a My.Forms default instance to Nothing disposes it, so the next access builds a
        ' fresh form and no state from an earlier test carries over.
        Global.MovieCollector.My.MyProject.Forms.frmMain = Nothing
        Global.MovieCollector.My.MyProject.Forms.frmAutoInformation = Nothing
        IO.Directory.Delete(dir, True)
    End Sub

    Private Function Folder(ByVal name As String) As String
        ' Returns the full path, which is the form that SavedTitle compares with MovieInfo.Path
        ' and that the list rows are keyed by.
        Return IO.Directory.CreateDirectory(IO.Path.Combine(dir, name)).FullName
    End Function

    Private Shared Function Listed(ByVal form As frmAutoInformation) As String()
        ' Sorted so the assertion doesn't depend on the order in which folders were processed.
        Return form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray()
    End Function

    Private Shared Function SavedTitle(ByVal folder As String, ByVal id As Integer) As String
        ' A saved match leaves both a cover <id>.jpg and a record <id>.xml that holds exactly one
        ' movie pointing back at its folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, id & ".jpg")))
        Dim movie As MovieInfo = ReadCollection(IO.Path.Combine(folder, id & ".xml")).Single()
        Assert.Equal(folder, movie.Path)
        Return movie.Names(0)
    End Function

    <Fact>
    Sub WizardSavesEachClearMatchAndListsTheRest()
        Dim boot As String = Folder("Das Boot")
        ' Das Boot already has record 1008, so the wizard must skip it; Star and Xyzzy are folders
        ' expected to get no clear match.
        WriteRecord(boot, Movie(1008, "Das Boot (eigene Fassung)", "Das Boot", boot))
        Dim record As String = IO.File.ReadAllText(IO.Path.Combine(boot, "1008.xml"))
        Dim alien As String = Folder("Alien"), pate As String = Folder("Der.Pate.1972"), zukunft As String = Folder("Zurueck_in_die_Zukunft")
        Folder("Star")
        Folder("Xyzzy")

        Using New DialogAnswerer()
            Global.MovieCollector.My.MyProject.Forms.frmMain.AssistentFürMehrereMoviesToolStripMenuItem.PerformClick()
        End Using
        Dim shown As frmAutoInformation = Global.MovieCollector.My.MyProject.Forms.frmAutoInformation
        Assert.True(shown.Panel1.Visible)
        shown.TextBox1.Text = dir
        shown.Button1.PerformClick()

        ' Six folders minus Das Boot give 5 processed; Alien, Pate and Zukunft give 3 saved, and
        ' the other 2 stay listed for manual work.
        Assert.True(shown.Panel3.Visible)
        Assert.Equal({"Star", "Xyzzy"}, Listed(shown))
        Assert.Equal("Alien", SavedTitle(alien, 1001))
        Assert.Equal("Der Pate", SavedTitle(pate, 1004))
        Assert.Equal("Zurück in die Zukunft", SavedTitle(zukunft, 1007))
        ' The existing record is neither rewritten nor given a cover: the folder holds only
        ' 1008.xml, with its text unchanged.
        Assert.Equal({"1008.xml"}, IO.Directory.GetFiles(boot).Select(Function(f) IO.Path.GetFileName(f)))
        Assert.Equal(record, IO.File.ReadAllText(IO.Path.Combine(boot, "1008.xml")))
        Assert.Equal("5", shown.lblMovDone.Text)
        Assert.Equal("3", shown.lblMovDoneOK.Text)
    End Sub

    <Fact>
    Sub DoubleClickResolvesAListedFolderByHandAndTheWizardClosesWhenNoneIsLeft()
        Dim star As String = Folder("Star"), xyzzy As String = Folder("Xyzzy")
        wizard.Show()
        wizard.TextBox1.Text = dir
        ' With only Star and Xyzzy present, both end up as rows keyed by their folder path.
        wizard.Button1.PerformClick()

        ' Each pick names the row, the expected prefilled search, the result to choose and the
        ' results the first search should show; Xyzzy finds nothing, so its handler searches again
        ' for "boot" before choosing 1008.
        For Each pick In {New With {.Row = star, .Search = "star", .Id = "1005", .Found = {"1005", "1006"}}, New With {.Row = xyzzy, .Search = "xyzzy", .Id = "1008", .Found = New String() {}}}
            wizard.ListView1.Items(pick.Row).Selected = True
            Using New DialogAnswerer(Sub(f)
                                         Dim dialog As frmGetMovieInfo = f
                                         Assert.True(dialog.Panel2.Visible)
                                         ' The dialog opens on tab 1 with the folder path and the
                                         ' cleaned folder name, and Button1 stays disabled until a
                                         ' result is selected.
                                         Assert.Equal({1, pick.Row, pick.Search}, {dialog.tabIndex, dialog.TextBox1.Text, dialog.TextBox2.Text})
                                         Assert.False(dialog.Button1.Enabled)
                                         Assert.Equal(pick.Found, dialog.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Name))
                                         If pick.Id = "1008" Then dialog.TextBox2.Text = "boot"
                                         dialog.Button5.PerformClick()
                                         dialog.ListView1.Items(pick.Id).Selected = True
                                         dialog.Button1.PerformClick()
                                     End Sub)
                RaiseHandler(wizard, "ListView1_DoubleClick", EventArgs.Empty)
            End Using
            ' Items(key) returns Nothing for a missing key, so this checks that the resolved row
            ' was removed; after the last row the form is disposed and must not be touched.
            Assert.Null(If(wizard.IsDisposed, Nothing, wizard.ListView1.Items(pick.Row)))
        Next
        Assert.True(wizard.IsDisposed)
        Assert.Equal("Krieg der Sterne", SavedTitle(star, 1005))
        Assert.Equal("Das Boot", SavedTitle(xyzzy, 1008))
    End Sub

    <Fact>
    Sub SaveResultFailsAndKeepsTheMovieWhenTheDownloadFails()
        Dim mov As New MovieInfo With {.Path = Folder("Unbekannt")}
        Dim unknown As MovieInfo = mov
        ' Id 9999 has no download, so SaveResult returns False, leaves the ByRef movie as the same
        ' object and writes no files.
        Assert.False(wizard.SaveResult(Results("9999¬Unbekannt¬ Unbekannt¬2000"), mov))
        Assert.Same(unknown, mov)
        Assert.Empty(IO.Directory.GetFiles(mov.Path))
    End Sub

    <Fact>
    Sub PrepareSearchCleansAFolderName()
        Assert.Equal("der pate 1972", wizard.prepareSearch("Der.Pate.1972"))
        ' The double space shows that both the underscore and the opening bracket leave a space,
        ' while the DVD prefix is dropped.
        Assert.Equal("das boot  1981", wizard.prepareSearch("DVD_Das_Boot_(1981)"))
        Assert.Equal("zurück in die zukunft", wizard.prepareSearch("Zurueck_in_die_Zukunft"))
        Assert.Equal("the golden compass", wizard.prepareSearch("The_Golden_Compass"))
    End Sub

    <Fact>
    Sub SimilarityScoresEqualContainedAndSharedEnds()
        Assert.Equal(100.0, wizard.GetSimilarity("alien", "alien"))
        ' 60 matches 6 of 10 characters for a contained title, and 500/9 matches the shared "star
        ' " prefix, 5 of 9 characters.
        Assert.Equal(60.0, wizard.GetSimilarity("the matrix", "matrix"), 6)
        Assert.Equal(500 / 9, wizard.GetSimilarity("star wars", "star trek"), 6)
        Assert.Equal(0.0, wizard.GetSimilarity("star", "krieg der sterne"))
        Assert.True(wizard.GetSimilarity("der pate", "pate, der") < 100)
        ' MaxSim also scores the reordered "pate, der" form, which plain GetSimilarity ranks below
        ' 100.
        Assert.Equal(100.0, wizard.MaxSim("der pate", "pate, der"))
    End Sub

    Private Shared Function Results(ByVal ParamArray entries() As String) As Collection
        Dim list As New Collection
        For Each entry As String In entries
            list.Add(entry)
        Next
        Return list
    End Function

    <Fact>
    Sub FilterToMaxSimKeepsEachBestResultOnceAndNoneUnder70()
        Dim alien As Collection = Results("1001¬Alien¬ Alien¬1979", "1002¬Aliens - Die Rückkehr¬ Aliens¬1986", "1003¬Alien 3¬ Alien 3¬1992")
        wizard.FilterToMaxSim(alien, "Alien")
        ' Only the exact title survives, returned lowercased; a tie keeps both entries, and Star's
        ' best score is too low, so its collection is emptied.
        Assert.Equal({"1001¬alien¬ alien¬1979"}, alien.Cast(Of String)())

        Dim tie As Collection = Results("1¬Alien¬ Alien¬1979", "2¬Alien¬ Alien¬2003")
        wizard.FilterToMaxSim(tie, "Alien")
        Assert.Equal(2, tie.Count)

        Dim star As Collection = Results("1005¬Krieg der Sterne¬ Star Wars¬1977", "1006¬Star Trek - Der Film¬ Star Trek: The Motion Picture¬1979")
        wizard.FilterToMaxSim(star, "Star")
        Assert.Equal(0, star.Count)
    End Sub

    <Fact>
    Sub FilterResultsKeepsTheResultsSharingTheMostWords()
        Assert.Equal(2, wizard.CompareByNumWords("der pate teil 2", "der pate"))
        ' Every occurrence in the first string counts, so a repeated word scores twice.
        Assert.Equal(2, wizard.CompareByNumWords("pate pate", "pate"))
        Dim list As Collection = Results("der pate teil 2", "der pate", "der film")
        wizard.FilterResults(list, "Der.Pate.Teil.2")
        Assert.Equal({"der pate teil 2"}, list.Cast(Of String)())
        Dim none As Collection = Results("alien", "aliens")
        ' When no result shares a word, the list is left whole rather than emptied.
        wizard.FilterResults(none, "xyzzy")
        Assert.Equal(2, none.Count)
    End Sub

End Class
