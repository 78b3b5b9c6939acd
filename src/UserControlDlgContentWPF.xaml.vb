' Code-behind for a WPF dialog whose OK and Cancel buttons each just show a message box naming
' that button.
Imports System.Windows
Imports System.Windows.Controls

Public Class UserControlDlgWindowWPF

    Private Sub ButtonOk_Click(sender As Object, e As RoutedEventArgs)
        MsgBox("OK")
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As RoutedEventArgs)
        MsgBox("Cancel")
    End Sub
End Class
