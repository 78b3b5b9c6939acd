' Contract for a font-picking dialog, implemented by FontDlgVM.
Imports System.Windows

Public Interface IFontDlgVM

    Function FontDlg() As Boolean

End Interface
