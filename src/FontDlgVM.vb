' Lets the user pick a font in the WinForms font dialog and applies it to the selected text of the
' shared active rich text box.
Imports System.Windows
Imports System.Windows.Forms

Public Class FontDlgVM
    Implements IFontDlgVM

    Public Function FontDlg() As Boolean Implements IFontDlgVM.FontDlg

        ' Without an active rich text box, no dialog is shown.
        If Mod_Public._textData.ActiveRichTextBox IsNot Nothing Then
            Using oInput As New FontDialog()
                If oInput.ShowDialog() = DialogResult.OK Then
                    Mod_Public._textData.ActiveRichTextBox.SelectionFont = oInput.Font
                End If
            End Using

        End If
    End Function
End Class
