Imports System.Collections.ObjectModel

Public Class frmCompareCollections

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Movie-Sammlung zum Vergleichen wählen ...
        OpenFileDialog1.Title = "Movie-Sammlung öffnen ..."
        OpenFileDialog1.Filter = "XML-Dateien (*.xml)|*.xml"
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
            ' Choosing a file starts the comparison straight away through Button1's handler, so no
            ' second click is needed.
            Button1.PerformClick()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Sammlungen vergleichen ...
        If Not My.Computer.FileSystem.FileExists(TextBox1.Text) Then
            MsgBox("Die Movie-Sammlung konnte nicht gefunden werden.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The file gets a list of its own; frmMain.myMovies is only read here.
        Dim fileMovies As New Collection(Of MovieInfo)
        Database.LoadMovieCollectionToList(fileMovies, TextBox1.Text)
        ListView1.Items.Clear()
        ' Two passes, one per side: with the file holding IDs 2 and 3 and the open collection 1
        ' and 2, movie 3 is listed as Datei, then movie 1 as Geöffnete Sammlung, and the status
        ' counts 2.
        ListMissing(fileMovies, frmMain.myMovies, "Datei")
        ListMissing(frmMain.myMovies, fileMovies, "Geöffnete Sammlung")
        lblStatus.Text = ListView1.Items.Count & " Movies sind nur in einer der beiden Sammlungen vorhanden."
    End Sub

    ' Listet die Movies aus movies, deren ID in others fehlt (wie bei AddMovieToCollection).
    Private Sub ListMissing(ByVal movies As Collection(Of MovieInfo), ByVal others As Collection(Of MovieInfo), ByVal side As String)
        For Each mov As MovieInfo In movies
            Dim found As Boolean = False
            For Each other As MovieInfo In others
                ' Movies match on ID alone, so one ID under two different titles gives no row.
                If other.ID = mov.ID Then
                    found = True
                    Exit For
                End If
            Next
            ' Each movie needs at least one name here; year and side follow as sub-items.
            If Not found Then ListView1.Items.Add(mov.Names(0)).SubItems.AddRange(New String() {mov.Year, side})
        Next
    End Sub

End Class
