' Lets the user pick a file and loads it into whichever editor is active in the shared TextData.
' An .rtf file goes into the rich text box as formatted text and any other file as plain text.
' When only a plain text box is active, the file is cleaned up by ReadTextLines first. An
' exception is appended to Log.txt in the startup folder and then shown in a message box.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports CommunityToolkit.Mvvm.Input

Public Class OpenFileDlgVM
    Implements IOpenFileDlgVM

    Public Function OpenFileDlg() As Boolean Implements IOpenFileDlgVM.OpenFileDlg
        Dim oInput As FileDialog
        oInput = New OpenFileDialog()
        Try
            oInput.Filter = "All Files(*.*)|*.*|RTF Files (*.rtf)|*.rtf"
            oInput.FilterIndex = 1
            oInput.Title = "RTE - Open File"
            oInput.DefaultExt = "rtf"
            oInput.ShowDialog()

            ' An empty name means the dialog closed without a choice, since the ShowDialog result
            ' itself is not checked, so nothing is loaded.
            If oInput.FileName = "" Then

            Else
                Dim sExtension As String
                sExtension = Path.GetExtension(oInput.FileName)
                ' Upper-casing makes the check case-insensitive: "Doc.Rtf" gives ".RTF" and loads
                ' as rich text.
                sExtension = sExtension.ToUpper
                If Mod_Public._textData.ActiveRichTextBox IsNot Nothing Then
                    If sExtension = ".RTF" Then

                        'load rtf format
                        Mod_Public._textData.ActiveRichTextBox.LoadFile(oInput.FileName, RichTextBoxStreamType.RichText)
                    Else
                        'load as text
                        Dim sr As StreamReader = New StreamReader(oInput.FileName)
                        Mod_Public._textData.ActiveRichTextBox.Text = sr.ReadToEnd()
                        sr.Close()
                        sr = Nothing
                        Mod_Public._textData.ActiveRichTextBox.SelectionStart = 0
                        Mod_Public._textData.ActiveRichTextBox.SelectionLength = 0
                    End If

                    ' Clearing Modified marks the freshly loaded text as unchanged, and the title
                    ' bar then shows the file's path.
                    Mod_Public._textData.ActiveRichTextBox.Modified = False
                    My.Forms.AppForm.Text = "Editor: " + oInput.FileName
                Else
                    If Mod_Public._textData.ActiveTextBox IsNot Nothing Then
                        Mod_Public._textData.ActiveTextBox.Text = ReadTextLines(oInput.FileName)
                    End If
                End If
            End If

        Catch ex As Exception
            File.AppendAllText($"{sAppPath}\Log.txt", $"{Environment.NewLine}{Now.ToString + "; " + ex.ToString}")
            'another error occurred.
            Dim cCommandRelayError As New RelayCommand(Of String)(Function(s As String) MessageBox.Show("Unexpected error:" & vbCrLf & vbCrLf & ex.ToString)
                                                                  )
            ' The relay command only runs the message box with the exception details; its string
            ' argument is ignored.
            cCommandRelayError.Execute("")

            Return False
        End Try
    End Function
End Class
