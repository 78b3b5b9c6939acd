Imports System.Windows

Public Interface ISaveAsFileDlgVM

    ''' <summary>
    ''' Writes the active editor to a file chosen by the user.
    ''' </summary>
    Function SaveAsFileDlg() As Boolean

End Interface
