''' <summary>
''' Modal dialog that hosts the WPF OK and Cancel content, UserControlDlgWindowWPF.
''' </summary>
Public Class WinFormDialog

End Class
