Public Class Form_About
    Private Sub Form_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = PRG_Name
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = False
        Me.Icon = Form_Main.Icon

        ' Replaces the caption set above, so this is the title the window keeps.
        Me.Text = " " & PRG_Name & " - About"
        Me.Label_Title.Text = PRG_Name & " v" & PRG_Version
        Me.Label_C.Text = PRG_Copyright & " - " & Module_Internet.WEB_Site_URL
        Me.Label_Icons.Text = DAT_Icons
    End Sub

    Private Sub Label_C_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_C.Click
        ' my_OpenURL opens a URL in the default browser; this is the same address Label_C shows.
        my_OpenURL(WEB_Site_URL)
    End Sub

    Private Sub Label_Icons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Icons.Click
        ' Opens DAT_Icons_URL; the label itself shows DAT_Icons.
        my_OpenURL(DAT_Icons_URL)
    End Sub
End Class
