''' <summary>
''' Builds a new collection from a folder tree: each .xml file of the picked folder, at any depth,
''' is handed to Database.AddXMLCollection, then frmMain's list is redrawn and the dialog ends with
''' OK.
''' </summary>
Public Class frmNewCollection

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Benutzer sucht das Verzeichnis selber
        FolderBrowserDialog1.Description = "Bitte geben Sie das Verzeichnis an, in welchem ihre Movies gespeichert sind."
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then TextBox1.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Alle MovieInfo-Dateien (<id>.xml) des Verzeichnisbaums werden zur neuen Sammlung.
        If Not My.Computer.FileSystem.DirectoryExists(TextBox1.Text) Then
            MsgBox("Das Verzeichnis konnte nicht gefunden werden.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Cleared only after the folder check, so a wrong path keeps the open collection, while a
        ' tree with no records gives an empty one.
        frmMain.myMovies.Clear()
        For Each file As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchAllSubDirectories, "*.xml")
            ' Eine Datei, die kein Movie enthält, fügt nichts hinzu.
            Database.AddXMLCollection(frmMain.myMovies, file)
        Next
        frmMain.ShowCollection()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
