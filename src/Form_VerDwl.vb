''' <summary>
''' Opened by WEB_CheckUpdate after it fills Label_Version with both versions; the button opens the
''' site's download.html page and closes the window.
''' </summary>
Public Class Form_VerDwl
    Private Sub Form_VerDwl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = PRG_Name & " - A new version is available"
        Me.Icon = Form_Main.Icon
    End Sub

    Private Sub Button_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Download.Click
        my_OpenURL(WEB_Site_URL & "download.html")
        Me.Close()
    End Sub
End Class
