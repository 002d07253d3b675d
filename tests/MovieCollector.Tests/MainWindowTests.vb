Imports Microsoft.Win32
Imports MovieCollector

' The main window's commands, on the window as the program builds it (its default instance).
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test has its own empty temporary folder,
    ''' removed in Dispose.
    ''' </summary>
    Private ReadOnly dir As String = NewTempDir()
    ''' <summary>
    ''' The default instance, the same object that the program's other forms reach as frmMain.
    ''' </summary>
    Private ReadOnly main As frmMain = Global.MovieCollector.My.MyProject.Forms.frmMain

    Sub New()
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting the default instance to Nothing disposes the window, so the next test works on a
        ' newly built one.
        Global.MovieCollector.My.MyProject.Forms.frmMain = Nothing
        IO.Directory.Delete(dir, True)
    End Sub

    Private Function Titles() As String()
        Return main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Private Function Ids() As Integer()
        ' Collection order, which is not row order: rows are sorted by title, as the merge test
        ' shows.
        Return main.myMovies.Select(Function(m) m.ID).ToArray()
    End Function

    Private Sub LoadThree()
        ' Movie gives year 1970 + id Mod 50, so these three get 1971, 1972 and 1973.
        main.ReplaceAndShow(WriteCollection(dir, "drei.xml", Movie(1, "Alien", "Alien"), Movie(2, "Der Pate", "The Godfather"), Movie(3, "Aliens - Die Rückkehr", "Aliens")))
    End Sub

    Private Sub ChooseFile(ByVal dialog As FileDialog, ByVal menu As ToolStripItem, ByVal file As String)
        ' The name is preset and DialogAnswerer then accepts the dialog, as if the user had picked
        ' that file.
        dialog.FileName = file
        Using New DialogAnswerer()
            ' PerformClick returns only once the modal dialog has closed and the menu's handler is
            ' done; leaving the Using then rethrows any failed answer.
            menu.PerformClick()
        End Using
    End Sub

    Private Sub Search(ByVal text As String)
        main.mnuTextSearch.Text = text
        ' Enter in the search box starts a search; the private KeyDown handler is called by
        ' reflection.
        RaiseHandler(main, "mnuTextSearch_KeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Sub OpenReplacesTheListWithACollectionOrOneRecord()
        ChooseFile(main.OpenFileDialog1, main.SammlungöffnenToolStripMenuItem, WriteCollection(dir, "a.xml", Movie(1, "Alien", "Alien"), Movie(2, "Der Pate", "The Godfather")))
        Assert.Equal({"Alien", "Der Pate"}, Titles())
        Assert.Equal("Movie-Sammlung erfolgreich geladen", main.lblStatus.Text)
        Assert.Equal("Auswahl: 0 / 2", main.lblState.Text)

        ' A lone record, written as WriteRecord writes it rather than as a collection file, still
        ' opens as a one-movie collection.
        WriteRecord(dir, Movie(7, "Das Boot", "Das Boot"))
        ChooseFile(main.OpenFileDialog1, main.SammlungöffnenToolStripMenuItem, IO.Path.Combine(dir, "7.xml"))
        Assert.Equal({"Das Boot"}, Titles())
        Assert.Equal("Auswahl: 0 / 1", main.lblState.Text)
    End Sub

    <Fact>
    Sub SaveAsWritesACollectionThatOpensAgain()
        LoadThree()
        Dim saved As String = IO.Path.Combine(dir, "gespeichert.xml")
        ChooseFile(main.SaveFileDialog1, main.SammlungSpeichernunterToolStripMenuItem, saved)
        ' The saved file keeps the collection's order and its fields, checked here on the second
        ' movie's original title.
        Assert.Equal({1, 2, 3}, ReadCollection(saved).Select(Function(m) m.ID))
        Assert.Equal("The Godfather", ReadCollection(saved)(1).Original)
    End Sub

    <Fact>
    Sub AddCollectionMergesAndKeepsTheFirstRecordOfAnId()
        main.ReplaceAndShow(WriteCollection(dir, "a.xml", Movie(1, "Alien", "Alien"), Movie(2, "Der Pate", "The Godfather")))
        Dim other As String = WriteCollection(dir, "b.xml", Movie(2, "Der Pate (andere Fassung)", "The Godfather"), Movie(3, "Das Boot", "Das Boot"))
        ChooseFile(main.OpenFileDialog1, main.SammlungenZusammenführenToolStripMenuItem, other)
        Assert.Equal({1, 2, 3}, Ids())
        ' The open collection's title wins for ID 2, which both files hold; rows come sorted by
        ' title while the collection stays in order 1, 2, 3.
        Assert.Equal({"Alien", "Das Boot", "Der Pate"}, Titles())
        Assert.Equal("Auswahl: 0 / 3", main.lblState.Text)
    End Sub

    <Fact>
    Sub NewCollectionFromMovieInfoFilesReadsTheWholeFolderTree()
        LoadThree()
        Dim tree As String = IO.Path.Combine(dir, "Filme")
        WriteRecord(IO.Directory.CreateDirectory(IO.Path.Combine(tree, "Alien")).FullName, Movie(1001, "Alien", "Alien"))
        WriteRecord(IO.Directory.CreateDirectory(IO.Path.Combine(tree, "Krimi", "Der Pate")).FullName, Movie(1004, "Der Pate", "The Godfather"))
        ' Not a movie record, so it adds nothing; the three loaded movies go too, since the
        ' collection is rebuilt from the tree.
        IO.File.WriteAllText(IO.Path.Combine(tree, "notizen.xml"), "<notizen>keine Movies</notizen>")
        Using New DialogAnswerer(Sub(f)
                                     CType(f, frmNewCollection).TextBox1.Text = tree
                                     ' Clicking the accept button builds the collection from the
                                     ' folder just entered.
                                     CType(f.AcceptButton, Button).PerformClick()
                                 End Sub)
            main.mnuNewCollectionFromFiles.PerformClick()
        End Using
        ' Sorted here because the order in which the files are found is not fixed.
        Assert.Equal({1001, 1004}, Ids().OrderBy(Function(i) i))
        Assert.Equal("Auswahl: 0 / 2", main.lblState.Text)
    End Sub

    <Fact>
    Sub NewCollectionFromSelectionKeepsTheCheckedMovies()
        LoadThree()
        ' Rows are keyed by the movie ID as text.
        main.ListView1.Items("1").Checked = True
        main.ListView1.Items("3").Checked = True
        main.mnuNewCollectionFromSelection.PerformClick()
        Assert.Equal({1, 3}, Ids())
        Assert.Equal({"Alien", "Aliens - Die Rückkehr"}, Titles())

        ' Movies hidden by a search have no row and are not kept.
        LoadThree()
        ' Only movie 3 has aliens in either title, so only its row remains to be checked.
        Search("aliens")
        main.ListView1.Items("3").Checked = True
        main.mnuNewCollectionFromSelection.PerformClick()
        Assert.Equal({3}, Ids())
    End Sub

    <Fact>
    Sub CompareListsTheMoviesThatOnlyOneSideHolds()
        main.ReplaceAndShow(WriteCollection(dir, "a.xml", Movie(1, "Alien", "Alien"), Movie(2, "Der Pate", "The Godfather")))
        Dim other As String = WriteCollection(dir, "b.xml", Movie(2, "Der Pate", "The Godfather"), Movie(3, "Das Boot", "Das Boot"))
        Dim rows As String() = Nothing
        Using New DialogAnswerer(Sub(f)
                                     Dim compare As frmCompareCollections = f
                                     compare.TextBox1.Text = other
                                     compare.Button1.PerformClick()
                                     ' Each row becomes its cells joined by |: title, year, side.
                                     rows = compare.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
                                     ' Comparing leaves the dialog open, so it is closed here to
                                     ' let the menu click return.
                                     f.Close()
                                 End Sub)
            main.SammlungenVergleichenToolStripMenuItem.PerformClick()
        End Using
        ' Movie 3 is only in the file and movie 1 only in the open collection; the years are 1970
        ' + id.
        Assert.Equal({"Das Boot|1973|Datei", "Alien|1971|Geöffnete Sammlung"}, rows)
    End Sub

    <Fact>
    Sub SearchFiltersByTitleAndOriginalTitle()
        LoadThree()
        ' Matching ignores case and looks at both titles: ALIEN hits movies 1 and 3, godfather
        ' only the original title of 2, and an empty text shows all three.
        Search("ALIEN")
        Assert.Equal({"Alien", "Aliens - Die Rückkehr"}, Titles())
        Assert.Equal("Suche ergab 2 Treffer", main.lblStatus.Text)
        Assert.Equal("Auswahl: 0 / 2", main.lblState.Text)
        Search("godfather")
        Assert.Equal({"Der Pate"}, Titles())
        Search("")
        Assert.Equal("Suche ergab 3 Treffer", main.lblStatus.Text)
    End Sub

    <Fact>
    Sub SelectionIsInvertedAndClearedAndTheTitleColumnTogglesTheSort()
        LoadThree()
        main.ListView1.Items("2").Checked = True
        Assert.Equal("Auswahl: 1 / 3", main.lblState.Text)
        main.AuswahlUmkehrenToolStripMenuItem.PerformClick()
        ' lblState reads checked rows / all rows; inverting turns the checked set {2} into {1, 3}.
        Assert.Equal({"1", "3"}, main.ListView1.CheckedItems.Cast(Of ListViewItem)().Select(Function(i) i.Name))
        Assert.Equal("Auswahl: 2 / 3", main.lblState.Text)
        main.AlleAbwählenToolStripMenuItem.PerformClick()
        Assert.Equal("Auswahl: 0 / 3", main.lblState.Text)

        ' Rows start in ascending title order, so the first click on the title column reverses
        ' them and the second restores them.
        RaiseHandler(main, "ListView1_ColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"Der Pate", "Aliens - Die Rückkehr", "Alien"}, Titles())
        RaiseHandler(main, "ListView1_ColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"Alien", "Aliens - Die Rückkehr", "Der Pate"}, Titles())
    End Sub

    <Fact>
    Sub CopyPutsTheCheckedMoviesFoldersOnTheClipboard()
        Dim alien As String = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Alien")).FullName
        Dim pate As String = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Der Pate")).FullName
        ' Movie 3 has no folder, so only two folders reach the clipboard.
        main.ReplaceAndShow(WriteCollection(dir, "a.xml", Movie(1, "Alien", "Alien", alien), Movie(2, "Der Pate", "The Godfather", pate), Movie(3, "Das Boot", "Das Boot")))
        For Each item As ListViewItem In main.ListView1.Items
            item.Checked = True
        Next
        main.ToolStripButton1.PerformClick()
        Assert.Equal({alien, pate}, Clipboard.GetFileDropList().Cast(Of String)())
        Assert.Equal("Verzeichnisse wurden in die Zwischenablage kopiert", main.lblStatus.Text)
    End Sub

    <Fact>
    Sub CopyWithoutAFolderSaysSo()
        main.ReplaceAndShow(WriteCollection(dir, "a.xml", Movie(1, "Alien", "Alien", dir), Movie(3, "Das Boot", "Das Boot")))
        main.ListView1.Items("3").Checked = True
        Using dialogs As New DialogAnswerer()
            main.AusgewählteVerzeichnisseKopierenToolStripMenuItem.PerformClick()
            ' Checking only movie 3, which has no folder, brings exactly one message box.
            Assert.Contains("Es wurden keine Movies ausgewählt.", dialogs.Seen.Single())
        End Using
        Assert.Equal("Kopieren der Verzeichnisse fehlgeschlagen", main.lblStatus.Text)
    End Sub

    Private Function PlayFirstMovie(ByVal player As String, ByVal folder As String) As List(Of String)
        ' The player is found through the default value of this key; the test swaps it and puts
        ' the machine's own entry back in Finally.
        Dim vlc As String = "HKEY_LOCAL_MACHINE\SOFTWARE\VideoLAN\VLC"
        Dim installed As Object = Registry.GetValue(vlc, "", Nothing)
        ' Removing the whole key leaves no player registered when player is Nothing.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\VideoLAN", False)
        If player IsNot Nothing Then Registry.SetValue(vlc, "", player)
        Try
            main.ReplaceAndShow(WriteCollection(dir, "a.xml", Movie(1, "Alien", "Alien", folder)))
            main.ListView1.Items("1").Selected = True
            Using dialogs As New DialogAnswerer()
                main.mnuVLC.PerformClick()
                ' The texts of the dialogs that the play command opened; Finally still runs after
                ' this return.
                Return dialogs.Seen
            End Using
        Finally
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\VideoLAN", False)
            If installed IsNot Nothing Then Registry.SetValue(vlc, "", installed)
        End Try
    End Function

    <Fact>
    Sub PlayStartsTheRegisteredPlayerWithTheMoviesFolder()
        Dim player As String = IO.Path.Combine(dir, "player.sh")
        Dim played As String = IO.Path.Combine(dir, "played.txt")
        ' A script that writes its first argument to played.txt; the chmod call needs a Unix-like
        ' host.
        IO.File.WriteAllText(player, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & played & "'" & vbLf)
        Process.Start("chmod", "+x """ & player & """").WaitForExit()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Alien")).FullName

        ' One dialog is shown, holding the player path followed by the quoted folder.
        Assert.Equal({player & " """ & folder & """"}, PlayFirstMovie(player, folder))
        ' Waits up to 50 × 100 ms = 5 s for the player to start, then 200 ms more so the script
        ' has finished writing.
        For wait As Integer = 1 To 50
            If IO.File.Exists(played) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Threading.Thread.Sleep(200)
        Assert.Equal(folder, IO.File.ReadAllText(played).Trim())
    End Sub

    <Fact>
    Sub PlayWithoutPlayerOrFolderSaysSo()
        ' With no player registered, and then with a registered player but a missing folder,
        ' exactly one dialog names what is missing.
        Assert.Contains("VLC Media Player konnte auf ihrem System nicht gefunden werden", PlayFirstMovie(Nothing, dir).Single())
        Assert.Contains("Verzeichnis des Movies konnte nicht gefunden werden", PlayFirstMovie("/usr/bin/vlc", IO.Path.Combine(dir, "fehlt")).Single())
    End Sub

    Private Sub SetPreference(ByVal useContext As Boolean, ByVal accept As Boolean)
        Using New DialogAnswerer(Sub(f)
                                     CType(f, frmPreferences).CheckBox1.Checked = useContext
                                     ' Only the accept button stores the checkbox in My.Settings;
                                     ' the cancel button leaves the setting as it was.
                                     CType(If(accept, f.AcceptButton, f.CancelButton), Button).PerformClick()
                                 End Sub)
            main.mnuPreferences.PerformClick()
        End Using
    End Sub

    <Fact>
    Sub PreferencesWriteOrRemoveTheFolderContextMenuEntry()
        Dim command As String = "HKEY_CLASSES_ROOT\Folder\shell\makemovieinfo\command"
        ' Cancelled, so UseContext stays False and no command is registered.
        SetPreference(True, accept:=False)
        Assert.False(Global.MovieCollector.My.MySettings.Default.UseContext)
        Assert.Null(Registry.GetValue(command, "", Nothing))

        SetPreference(True, accept:=True)
        Assert.True(Global.MovieCollector.My.MySettings.Default.UseContext)
        ' %1 becomes the clicked folder; /addmovieinfo is the switch that OfdbTests passes to the
        ' program's startup to get just the OFDB dialog.
        Assert.EndsWith(" ""%1"" /addmovieinfo", Registry.GetValue(command, "", Nothing))

        SetPreference(False, accept:=True)
        Assert.False(Global.MovieCollector.My.MySettings.Default.UseContext)
        ' Turning the option off removes the whole makemovieinfo key, not just its command.
        Assert.Null(Registry.ClassesRoot.OpenSubKey("Folder\shell\makemovieinfo"))
    End Sub

    <Fact>
    Sub ExitClosesTheMainWindow()
        main.mnuExit.PerformClick()
        ' Exit closes the window, and closing a shown form disposes it.
        Assert.True(main.IsDisposed)
    End Sub

End Class
