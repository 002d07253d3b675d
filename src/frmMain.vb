' Shows a movie collection, held as a list of MovieInfo records, in a ListView with checkboxes,
' and lets the user load, merge, save, filter and trim that collection. The shared myMovies list
' is the single source: every redraw goes through ShowCollection, which rebuilds the rows from it
' and keys each row by the movie ID. Handlers that act on checked or selected rows use that key to
' find the matching MovieInfo again. Status text and the progress bar are updated around long
' loops, with Application.DoEvents letting the label repaint before the work blocks the UI thread.
Imports System.ComponentModel
Imports MovieCollector.Database
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Collections.Specialized
Imports Microsoft.Win32


Public Class frmMain

    ''' <summary>
    ''' Index of the last clicked ListView column; it starts at 0, so the first column counts as
    ''' already chosen.
    ''' </summary>
    Private mySortBy As Integer
    ''' <summary>
    ''' Public list that all views and actions read; selection trimming and merging change it in
    ''' place, and each change is followed by ShowCollection.
    ''' </summary>
    Public myMovies As New Collection(Of MovieInfo)

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuNewCollectionFromFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCollectionFromFiles.Click
        'Neue Movie-Sammlung aus Files erstellen ...
        frmNewCollection.ShowDialog()
    End Sub

    Private Sub SammlungenVergleichenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SammlungenVergleichenToolStripMenuItem.Click
        'Sammlungen vergleichen ...
        frmCompareCollections.ShowDialog()
    End Sub

    Private Sub SammlungöffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SammlungöffnenToolStripMenuItem.Click
        'Movie-Sammlung aus Datei öffnen ...
        OpenFileDialog1.Title = "Movie-Sammlung öffnen ..."
        OpenFileDialog1.Filter = "XML-Dateien (*.xml)|*.xml"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ReplaceAndShow(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub ToolStripButton2_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ToolStripButton2.ShowDropDown()
    End Sub

    Private Sub mnuCollections_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sammlung-Verwaltungsmenü öffnen ...
        Me.mnuCollections.ShowDropDown()
    End Sub

    Private Sub mnuNewCollectionFromSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCollectionFromSelection.Click
        'Neue Movie-Sammlung aus Auswahl erstellen ...
        Dim myCount
        ' The For bound is computed once, so after a removal the index is stepped back to revisit
        ' the item that slid into its place. For example, with three movies and item 0 unchecked,
        ' RemoveAt(0) then myCount = -1, and Next brings it back to 0. The check on the next line
        ' stops the loop once the shrinking list runs out before the fixed bound does.
        For myCount = 0 To myMovies.Count - 1
            If myCount >= myMovies.Count Then Exit For
            Dim movieKey As String
            movieKey = myMovies.Item(myCount).ID
            ' The row is looked up by its key. A movie without a row (hidden by a search) is not
            ' checked, so it is removed too.
            If Not Me.ListView1.Items.ContainsKey(movieKey) OrElse Me.ListView1.Items.Item(movieKey).Checked = False Then
                myMovies.RemoveAt(myCount)
                myCount = myCount - 1
            End If
        Next
        ' Redraws without a search string, so any active filter is dropped and only the kept
        ' movies remain.
        ShowCollection()

    End Sub

    Private Sub SammlungSpeichernunterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SammlungSpeichernunterToolStripMenuItem.Click
        'Movie-Sammlung in Datei speichern ...
        SaveFileDialog1.Filter = "XML-Dateien (*.xml)|*.xml"
        SaveFileDialog1.Title = "Movie-Sammlung speichern unter ..."
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Serialises the whole Collection(Of MovieInfo) to XML; FileMode.Create overwrites an
        ' existing file of the same name.
        Dim convert As New System.Xml.Serialization.XmlSerializer(myMovies.GetType)
        Dim writer As New System.IO.FileStream(SaveFileDialog1.FileName, System.IO.FileMode.Create)
        convert.Serialize(writer, myMovies)
        writer.Close()
        writer.Dispose()
        convert = Nothing
    End Sub

    Private Sub SammlungenZusammenführenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SammlungenZusammenführenToolStripMenuItem.Click
        'Movie-Sammlung zur aktuellen hinzufügen ...
        OpenFileDialog1.Title = "Movie-Sammlung öffnen ..."
        OpenFileDialog1.Filter = "XML-Dateien (*.xml)|*.xml"
        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Hands the current list and the chosen file to Database.AddXMLCollection, which works on
        ' myMovies directly; the view is then rebuilt from the changed list.
        Database.AddXMLCollection(myMovies, OpenFileDialog1.FileName)
        ShowCollection()
    End Sub

    Private Sub mnuTextSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mnuTextSearch.KeyDown
        'Movie-Sammlung durchsuchen ...
        If e.KeyCode = Keys.Enter Then
            ' Only Enter runs the search, and marking it handled stops further processing of that
            ' key.
            e.Handled = True
            Me.lblStatus.Text = "Suche läuft ..."
            ShowCollection(Me.mnuTextSearch.Text.ToLower)
            ' The hit count is the number of rows left after ShowCollection has filtered them.
            Me.lblStatus.Text = "Suche ergab " & Me.ListView1.Items.Count & " Treffer"

        End If
    End Sub

    Private Sub InformationenZuVerzeichnisHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformationenZuVerzeichnisHinzufügenToolStripMenuItem.Click
        'Informationen zu Verzeichnis hinzufügen
        frmGetMovieInfo.Show()
    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Movie-Informationen öffnen (Menü erweitern)
        Me.ToolStripSplitButton1.ShowDropDown()
    End Sub

    Private Sub mnuPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreferences.Click
        'Einstellungen öffnen ...
        frmPreferences.ShowDialog()

        'Registry-Eintrag hinzufügen:
        On Error Resume Next
        ' On Error Resume Next lets a failed registry write or a missing key pass silently. The
        ' context-menu verb is added under Folder\shell when the setting is on and deleted when it
        ' is off.
        If My.Settings.UseContext Then
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Folder\shell\makemovieinfo", "", "OFDB-Movie-Info erstellen ...")
            ' Explorer replaces %1 with the clicked folder's path, so the program starts with that
            ' quoted path followed by /addmovieinfo.
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Folder\shell\makemovieinfo\command", "", Application.ExecutablePath & " " & Chr(34) & "%1" & Chr(34) & " /addmovieinfo")
        Else
            Registry.ClassesRoot.DeleteSubKeyTree("Folder\shell\makemovieinfo")
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click, AusgewählteVerzeichnisseKopierenToolStripMenuItem.Click
        'Ausgewählte Verzeichnisse kopieren ...
        Dim paths As New System.Collections.Specialized.StringCollection
        Dim i As Integer = 0

        lblStatus.Text = "Verzeichnisse werden gesucht ..."
        pgbStatus.Maximum = Me.ListView1.CheckedItems.Count
        pgbStatus.Visible = True
        'Movies nacheinander überprüfen
        For Each checkedItem As ListViewItem In Me.ListView1.CheckedItems
            'Statusbalken aktualisieren
            pgbStatus.Value = i
            ' The bar is set before the increment, so for n checked rows it shows 0 to n-1 against
            ' a maximum of n.
            i += 1
            'Movie-Sammlung durchsuchen
            For Each myMovie As MovieInfo In myMovies
                'Movie ausfindig machen
                If myMovie.ID = checkedItem.Name Then
                    'Path überprüfen
                    If Not (myMovie.Path = "" Or myMovie.Path Is Nothing) Then
                        ' Only the first movie whose ID matches the row key and whose path is not
                        ' empty contributes a path.
                        paths.Add(myMovie.Path)
                        Exit For
                    End If
                End If
            Next
        Next
        pgbStatus.Visible = False
        'Ausgabe daraus erstellen
        If paths.Count = 0 Then
            ' Also reached when checked rows exist but none of their movies has a stored path.
            MsgBox("Die Verzeichnisse konnten nicht kopiert werden." & vbCrLf & "Es wurden keine Movies ausgewählt.", MsgBoxStyle.Exclamation)
            lblStatus.Text = "Kopieren der Verzeichnisse fehlgeschlagen"
            Exit Sub
        End If
        'Daten in Zwischenablage kopieren ...
        My.Computer.Clipboard.Clear()
        ' A file drop list lets the folders be pasted as files in Explorer; the clipboard is
        ' cleared first so no older data stays alongside it.
        Clipboard.SetFileDropList(paths)
        lblStatus.Text = "Verzeichnisse wurden in die Zwischenablage kopiert"
    End Sub

    Private Sub AssistentFürMehrereMoviesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssistentFürMehrereMoviesToolStripMenuItem.Click
        'AutoInformation
        If MsgBox("ACHTUNG:" & vbCrLf & "Dieses Tool ist noch in Entwicklung. Der Programmierer empfiehlt, dieses Tool nur testweise zu benutzen." & vbCrLf & "Möchten Sie es trotzdem starten?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Tool in Entwicklung") = MsgBoxResult.No Then
            Exit Sub
        End If

        frmAutoInformation.Show()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Movie-Informationen anzeigen
        frmGetMovieInfo.Show()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        'Liste Sortieren ...

        If e.Column = mySortBy Then
            ' Clicking the current sort column again flips the order. A list that is not yet
            ' sorted (None) becomes Ascending, because None is not equal to Ascending.
            ListView1.Sorting = IIf(ListView1.Sorting = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
            ListView1.Sort()
        Else
            ' A click on a different column only records it; sorting happens on the next click on
            ' that same column.
            mySortBy = e.Column
        End If
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        ' Keeps the "Auswahl: checked / total" label current after every single check change,
        ' including each one made by the bulk selection loops.
        ShowStat()
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop

        MsgBox(e.Data.GetData(""))

    End Sub

    Private Sub AlleAbwählenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleAbwählenToolStripMenuItem.Click, AuswahlAufhebenToolStripMenuItem.Click
        'Auswahl aufheben
        Dim myItem As ListViewItem
        Me.lblStatus.Text = "Auswahl aufheben ..."
        Me.pgbStatus.Maximum = Me.ListView1.Items.Count
        Me.pgbStatus.Value = 0
        Me.pgbStatus.Visible = True
        ' Lets the status label and the bar paint before the loop takes over the UI thread.
        Application.DoEvents()

        For Each myItem In Me.ListView1.Items
            pgbStatus.Value += 1
            ' Each uncheck raises ItemChecked, so ShowStat runs once per row.
            myItem.Checked = False
        Next
        Me.lblStatus.Text = "Auswahl aufheben erfolgreich"
        Me.pgbStatus.Visible = False
    End Sub

    Private Sub AuswahlUmkehrenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuswahlUmkehrenToolStripMenuItem1.Click, AuswahlUmkehrenToolStripMenuItem.Click
        'Auswahl umkehren
        Dim myItem As ListViewItem
        Me.lblStatus.Text = "Auswahl umkehren ..."
        Me.pgbStatus.Maximum = Me.ListView1.Items.Count
        Me.pgbStatus.Value = 0
        Me.pgbStatus.Visible = True
        Application.DoEvents()


        For Each myItem In Me.ListView1.Items
            pgbStatus.Value += 1
            ' Inverts each row, so checked rows become unchecked and the rest become checked;
            ' ItemChecked fires for every row.
            myItem.Checked = Not (myItem.Checked)
        Next
        Me.pgbStatus.Visible = False
        Me.lblStatus.Text = "Auswahl umkehren erfolgreich"
    End Sub

    Public Sub ShowStat()
        ' Counts come straight from the ListView, so rows hidden by a search are not included,
        ' e.g. "Auswahl: 3 / 10".
        Me.lblState.Text = "Auswahl: " & Me.ListView1.CheckedItems.Count & " / " & Me.ListView1.Items.Count
    End Sub

    Public Sub ShowCollection(Optional ByVal searchstring As String = Nothing)
        'Movie-Sammlung aufzeigen ...
        Dim i As Integer = 0
        ' Lowercases the search text here too, so the match ignores case whatever the caller
        ' passes.
        If Not (searchstring Is Nothing) Then searchstring = searchstring.ToLower
        Me.pgbStatus.Visible = True
        Me.pgbStatus.Maximum = Me.myMovies.Count
        Application.DoEvents()
        ' Clears all rows before rebuilding them, so row keys from the previous view never clash
        ' with the new ones.
        Me.ListView1.Items.Clear()
        'Für alle Movies der Sammlung wiederholen:
        Dim item As MovieInfo
        ' Nothing or an empty search string shows every movie, since Contains("") is True.
        ' Otherwise a movie is shown only when its original title or its first name contains the
        ' text, e.g. "matrix" matches Original "The Matrix".
        For Each item In myMovies


            'How many Movies processed?
            pgbStatus.Value = i
            i += 1

            'Output Movie
            'Name
            If Not searchstring Is Nothing AndAlso (item.Original.ToLower.Contains(searchstring) = False And item.Names(0).ToLower.Contains(searchstring) = False) Then
            Else
                ' Row key is CStr(ID) and the text is the first name; Year, Original and Country
                ' follow as subitems in that column order.
                Me.ListView1.Items.Add(CStr(item.ID), item.Names(0), "")
                Me.ListView1.Items.Item(CStr(item.ID)).SubItems.Add(item.Year)
                Me.ListView1.Items.Item(CStr(item.ID)).SubItems.Add(item.Original)
                Me.ListView1.Items.Item(CStr(item.ID)).SubItems.Add(item.Country)
            End If

        Next
        'Finished
        pgbStatus.Visible = False
        ShowStat()
    End Sub

    Public Sub ReplaceAndShow(ByVal strfile As String)
        'Sammlung ersetzen und anzeigen
        Me.lblStatus.Text = "Movie-Sammlung laden ..."
        Application.DoEvents()
        ' Passes the shared list and the file path to LoadMovieCollectionToList, then rebuilds the
        ' view from the result.
        LoadMovieCollectionToList(myMovies, strfile)
        ShowCollection()
        Me.pgbStatus.Visible = False
        Me.lblStatus.Text = "Movie-Sammlung erfolgreich geladen"
        Application.DoEvents()
    End Sub

    Private Sub mnuVLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVLC.Click
        Try
            'Path des ausgewählten Movies finden
            Dim movieid As Object = Me.ListView1.SelectedItems(0).Name
            Dim path As Object
            For Each myMovie As MovieInfo In myMovies
                If movieid = myMovie.ID Then
                    ' path stays Nothing when no movie matches; DirectoryExists then returns False
                    ' and the missing-folder message is shown.
                    path = myMovie.Path
                    Exit For
                End If
            Next
            'Pfad des VLC Media Players finden
            Dim VLC As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\VideoLAN\VLC", "", Nothing)
            'Überprüfen ob VLC gefunden wurde
            If VLC Is Nothing Then
                MsgBox("Der VLC Media Player konnte auf ihrem System nicht gefunden werden.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'Überprüfen ob Verzeichnis vorhanden ist:
            If Not My.Computer.FileSystem.DirectoryExists(path) Then
                MsgBox("Das Verzeichnis des Movies konnte nicht gefunden werden." & vbCrLf & "Möglicherweise wurde die Sammlung zu einem früheren Zeitpunkt erstellt." & vbCrLf & Chr(34) & path & Chr(34), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim strCommand As Object = VLC & " " & Chr(34) & path & Chr(34)
            ' The full command line is shown first, and the player starts only if the user clicks
            ' OK.
            If MsgBox(strCommand, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' Quotes inside the path are removed before the path is wrapped in one pair of
                ' quotes, so it reaches the player as a single argument.
                Process.Start(CStr(VLC), Chr(34) & Replace(CStr(path), Chr(34), "") & Chr(34))
            End If
        Catch ex As Exception
            MsgBox("Das Movie konnte nicht abgespielt werden." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub



    'Sammlung Struktur, Struktur abändern um sicherzustellen, dass sich die Datei immer durch den Editor öffnen lässt
    Public Structure MovieInfoasdf
        ''' <summary>
        ''' Members declared with Dim in a Structure are public; the array fields stay Nothing until
        ''' they are assigned.
        ''' </summary>
        Dim ID As Integer
        Dim Names() As String
        Dim Original As String
        Dim Description As String
        Dim Genres() As String
        Dim Country As String
        Dim Year As String
        Dim Director As String
        Dim Actors() As String
        Dim Rating As Long
        Dim Cover As String
        Dim coverWebAddress As String
        Dim MoviePath As String
    End Structure
End Class
