Imports System.IO

''' <summary>
''' Two steps: Panel1 asks for the movie folder, Panel2 searches OFDB and lets the user pick the
''' movie, whose record (&lt;id&gt;.xml) and cover (&lt;id&gt;.jpg) are then written into the folder.
''' </summary>
Public Class frmGetMovieInfo

    ''' <summary>
    ''' The step shown: 0 is Panel1, 1 is Panel2. frmAutoInformation sets it to 1 when it opens the
    ''' dialog on its search step.
    ''' </summary>
    Public Shadows tabIndex As Integer = 0

    Public Sub hideAllPanels()
        Panel1.Visible = False
        Panel2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If tabIndex = 0 Then
            If Not My.Computer.FileSystem.DirectoryExists(TextBox1.Text) Then
                MsgBox("Das Verzeichnis konnte nicht gefunden werden.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            tabIndex = 1
            hideAllPanels()
            Panel2.Visible = True
            ' Der Verzeichnisname ist der Vorschlag für die Suche.
            TextBox2.Text = Path.GetFileName(TextBox1.Text)
            Button1.Enabled = False
        Else
            SaveMovie()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Aus dem Menü wird der Dialog nicht modal geöffnet und schliesst sich nicht von selbst.
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Benutzer sucht das Verzeichnis selber
        FolderBrowserDialog1.Description = "Bitte geben Sie das Verzeichnis des Movies an."
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then TextBox1.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Suche bei OFDB
        Button1.Enabled = False
        Try
            lblStatus.Text = GetNetMovieList(TextBox2.Text, ListView1, lblStatus).Count & " Movies gefunden"
        Catch ex As Exception
            lblStatus.Text = "Die Suche ist fehlgeschlagen: " & ex.Message
        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Button1.Enabled = ListView1.SelectedItems.Count > 0
    End Sub

    ' Speichert die Informationen des gewählten Movies wie frmAutoInformation.SaveResult.
    Private Sub SaveMovie()
        Try
            lblStatus.Text = "Movie Informationen herunterladen ..."
            Application.DoEvents()
            ' The row key is the OFDB id.
            Dim mov As MovieInfo = GetMovieInfoByID(ListView1.SelectedItems(0).Name)
            mov.Path = TextBox1.Text

            ' Cover herunterladen
            Dim pb As New PictureBox()
            pb.Load(mov.Cover)
            pb.Image.Save(Path.Combine(mov.Path, mov.ID & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
            Dim sw As New StreamWriter(Path.Combine(mov.Path, mov.ID & ".xml"), False)
            WriteMovieInfo(sw, mov)
            sw.Close()
            sw.Dispose()
            pb.Dispose()
        Catch ex As Exception
            lblStatus.Text = "Speichern fehlgeschlagen: " & ex.Message
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
