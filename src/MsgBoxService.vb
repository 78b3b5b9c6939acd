' Passes message-box requests straight to the WPF MessageBox and returns the button that was
' pressed. The implementing method is private, so callers reach it only through IMsgBoxService.
Imports System.Windows

Friend Class MsgBoxService
    Implements IMsgBoxService

    Private Function Show(msgBoxText As String, Optional title As String = Nothing, Optional button As MessageBoxButton = MessageBoxButton.OK, Optional img As MessageBoxImage = MessageBoxImage.Information, Optional defaultReturn As MessageBoxResult = MessageBoxResult.None) As MessageBoxResult Implements IMsgBoxService.Show
        Return MessageBox.Show(msgBoxText, title, button, img, defaultReturn)
    End Function
End Class
