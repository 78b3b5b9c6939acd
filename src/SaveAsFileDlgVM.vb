' Shows a save dialog and writes the active editor from Mod_Public._textData to the chosen path,
' preferring the rich text box over the plain one. Any exception is appended to Log.txt under
' sAppPath, shown through the IMsgBoxService from the Ioc container, and reported as False.
Imports System.IO
Imports System.Windows.Forms
Imports CommunityToolkit.Mvvm.DependencyInjection

Public Class SaveAsFileDlgVM
    Implements ISaveAsFileDlgVM

    ''' <summary>
    ''' Writes the active RichTextBox to the chosen file, as rich text for .rtf and as plain text
    ''' otherwise, or the active TextBox's text when no RichTextBox is active. Returns True when a
    ''' file was written.
    ''' </summary>
    Public Function SaveAsFileDlg() As Boolean Implements ISaveAsFileDlgVM.SaveAsFileDlg
        Try
            Using oOutput As New SaveFileDialog()
                oOutput.Filter = "RTF Files (*.rtf)|*.rtf|All Files(*.*)|*.*"
                oOutput.FilterIndex = 1
                oOutput.Title = "RTE - Save File As"
                ' A name typed without an extension gets .rtf added, so it is saved as rich text.
                oOutput.DefaultExt = "rtf"
                If oOutput.ShowDialog() <> DialogResult.OK Then Return False

                With Mod_Public._textData
                    If .ActiveRichTextBox IsNot Nothing Then
                        ' The extension check ignores case, so notes.Rtf keeps formatting while
                        ' notes.txt gets only the characters.
                        If Path.GetExtension(oOutput.FileName).ToUpper = ".RTF" Then
                            .ActiveRichTextBox.SaveFile(oOutput.FileName, RichTextBoxStreamType.RichText)
                        Else
                            File.WriteAllText(oOutput.FileName, .ActiveRichTextBox.Text)
                        End If
                        ' Only this branch clears Modified after writing.
                        .ActiveRichTextBox.Modified = False
                    ElseIf .ActiveTextBox IsNot Nothing Then
                        File.WriteAllText(oOutput.FileName, .ActiveTextBox.Text)
                    Else
                        ' With no active editor, the user has already picked a path but nothing is
                        ' written.
                        Return False
                    End If
                End With
            End Using
            Return True

        Catch ex As Exception
            File.AppendAllText($"{sAppPath}\Log.txt", $"{Environment.NewLine}{Now.ToString + "; " + ex.ToString}")
            Dim svc = Ioc.Default.GetService(Of IMsgBoxService)()
            svc.Show("Unexpected error:" & vbCrLf & vbCrLf & ex.ToString, Nothing, System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk, System.Windows.MessageBoxResult.None)
            Return False
        End Try
    End Function
End Class
