' Contract for showing a WPF message box and returning the button that was pressed; only the text
' is required, and the other arguments have defaults.
Imports System.Windows

Public Interface IMsgBoxService
    Function Show(msgBoxText As String, Optional title As String = Nothing, Optional button As MessageBoxButton = MessageBoxButton.OK, Optional img As MessageBoxImage = MessageBoxImage.Information, Optional defaultReturn As MessageBoxResult = MessageBoxResult.None) As MessageBoxResult
End Interface
