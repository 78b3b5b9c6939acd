Imports System.Drawing
Imports System.Windows.Forms


Public Class PasteImageDlgVM
    Implements IPasteImageDlgVM

    ''' <summary>
    ''' Returns True only after an image has been pasted; a cancelled dialog or no active
    ''' RichTextBox gives False.
    ''' </summary>
    Public Function PasteImageDlg() As Boolean Implements IPasteImageDlgVM.PasteImageDlg
        Dim sImageFile As String
        Dim bmp As Bitmap

        If Mod_Public._textData.ActiveRichTextBox IsNot Nothing Then
            Using Open As New OpenFileDialog()
                Open.Multiselect = False
                Open.Filter = "Image Files(*.jpg; *.jpeg; *.gif; *.png; *.bmp)|*.jpg; *.jpeg; *.gif; *.png; *.bmp"
                If Open.ShowDialog() = DialogResult.OK Then
                    sImageFile = Open.FileName

                    'replace drawing on clipboard copy image
                    bmp = New Bitmap(sImageFile)
                    ' The picture goes in through the clipboard, so whatever the clipboard
                    ' held before is replaced. It is copied there, so the bitmap and its file
                    ' can be released at once.
                    Clipboard.SetDataObject(bmp, True)
                    bmp.Dispose()

                    'paste image into active RichTextBox

                    Mod_Public._textData.ActiveRichTextBox.Paste()
                    Return True
                End If

            End Using
            Return False
        End If

    End Function
End Class
