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
                    .ActiveRichTextBox.Find(sFindString.Trim, i, RichTextBoxFinds.WholeWord)
                    .ActiveRichTextBox.SelectionColor = Color.Red
                    .ActiveRichTextBox.SelectionBackColor = Color.Yellow
                Next i
                'now make the count by comparing every word
                For i = 1 To (.ActiveRichTextBox.Text.Split({" "c}).Length) - 1
                    ' Words are split on single spaces and lower-cased before comparing; the
                    ' search term itself is only trimmed.
                    If .ActiveRichTextBox.Text.Split({" "c})(i).Trim.ToLower = sFindString.Trim Then
                        count = count + 1
                    End If
                Next i
            Else
                MessageBox.Show("Search dummy")
            End If
        End With


    End Function
End Class
