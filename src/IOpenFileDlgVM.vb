' Contract for an open-file dialog, implemented by OpenFileDlgVM.
Imports System.Windows

Public Interface IOpenFileDlgVM

    Function OpenFileDlg() As Boolean

End Interface
