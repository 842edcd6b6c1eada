''' <summary>
''' Donation prompt opened by Donate_Check: it takes Form_Main's icon, and its button opens the
''' site's donate.html page, then closes.
''' </summary>
Public Class Form_Donate
    Private Sub Form_Donate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = PRG_Title & " - Donate"
        Me.Icon = Form_Main.Icon
    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
        my_OpenURL(WEB_Site_URL & "donate.html")
        Me.Close()
    End Sub
End Class
