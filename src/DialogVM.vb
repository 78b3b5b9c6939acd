Imports CommunityToolkit.Mvvm.Input
Imports System.Windows
Imports System.Windows.Forms

Public Class DialogVM
    Implements IDialog
    Public Function ShowMyDialog() As Boolean Implements IDialog.ShowMyDialog
        ' Shows the WinForms dialog modally and returns once it is closed.
        Return CBool(My.Forms.WinFormDialog.ShowDialog())

    End Function


End Class
