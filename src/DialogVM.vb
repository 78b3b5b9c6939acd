Imports CommunityToolkit.Mvvm.Input
Imports System.Windows
Imports System.Windows.Forms

Public Class DialogVM
    Implements IDialog
    Public Function ShowMyDialog() As Boolean Implements IDialog.ShowMyDialog
        ' Shows the WinForms dialog modally; True only when it was closed with OK.
        Return My.Forms.WinFormDialog.ShowDialog() = DialogResult.OK

    End Function


End Class
