''' <summary>
''' Main window: the constructor sets the title, and the Load handler writes an "Application Start"
''' log entry.
''' </summary>
Public Class Frm_Main
    Inherits Form

    Public Sub New()
        Me.Text = "HTML PHP Entrypt Code"
    End Sub

    Private Sub Frm_Main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Log_Write("Application Start")
    End Sub

End Class
