Imports System.Windows

''' <summary>
''' Implementers display a dialog and return a Boolean result to the caller.
''' </summary>
Public Interface IDialog
    Function ShowMyDialog() As Boolean
End Interface
