' Carries a status string and shows it in a message box as soon as it is created.
Imports System.Windows.Forms

Public Class StatusMessage
    Public Sub New(ByVal status As String)
        Me.NewStatus = status
        MessageBox.Show(status)
    End Sub

    Public Property NewStatus As String

End Class
