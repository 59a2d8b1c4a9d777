Option Strict Off
Option Explicit On
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    ' Set the title shown in the box
    '==========================================
    Sub SetTitle(ByVal Title As String)
        Me.Text = "About " & Title
        lblTitle.Text = Title
    End Sub

End Class
