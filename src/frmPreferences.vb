Public Class frmPreferences

    Private Sub frmPreferences_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Zeigt bei jedem Öffnen die gespeicherte Einstellung an.
        If Me.Visible Then CheckBox1.Checked = My.Settings.UseContext
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Einstellung übernehmen; frmMain schreibt danach den Registry-Eintrag.
        My.Settings.UseContext = CheckBox1.Checked
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
