''' <summary>
''' Only its Visible is read, by Form_Delayer's closing loop; nothing shows it.
''' </summary>
Public Class Form_Bundle_Q
    Inherits System.Windows.Forms.Form
End Class
