' Contract for picking an image file and pasting it, implemented by PasteImageDlgVM.
Imports System.Windows

Public Interface IPasteImageDlgVM
    Function PasteImageDlg() As Boolean
End Interface
