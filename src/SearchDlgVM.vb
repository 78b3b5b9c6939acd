Imports System.Drawing
Imports System.Windows.Forms

Public Class SearchDlgVM
    Implements ISearchDlgVM

    Public Function SearchDlg() As Boolean Implements ISearchDlgVM.SearchDlg
        Dim count As Integer
        Dim sFindString As String
        With Mod_Public._textData
            If .ActiveRichTextBox IsNot Nothing Then
                ' A cancelled InputBox yields an empty string.
                sFindString = InputBox("Suche nach:", "Find")
                .ActiveRichTextBox.Find(sFindString)
                Dim iTextLen As Integer = .ActiveRichTextBox.TextLength
                ' Starts a whole-word search at each position, colouring every match red on
                ' yellow.
                For i = 0 To iTextLen
                    ' Find returns -1 and leaves the selection as it is when there is no hit.
                    If .ActiveRichTextBox.Find(sFindString.Trim, i, RichTextBoxFinds.WholeWord) >= 0 Then
                        .ActiveRichTextBox.SelectionColor = Color.Red
                        .ActiveRichTextBox.SelectionBackColor = Color.Yellow
                    End If
                Next i
                'now make the count by comparing every word
                For i = 0 To (.ActiveRichTextBox.Text.Split({" "c}).Length) - 1
                    ' Words are split on single spaces; word and term are trimmed and lower-cased
                    ' before comparing.
                    If .ActiveRichTextBox.Text.Split({" "c})(i).Trim.ToLower = sFindString.Trim.ToLower Then
                        count = count + 1
                    End If
                Next i
            Else
                MessageBox.Show("Search dummy")
            End If
        End With
        ' True when the term stands as a word in the text.
        Return count > 0
    End Function
End Class
