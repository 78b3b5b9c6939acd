' Ribbon control that uses a new view model as its data context and, once loaded, hands itself,
' its ribbon and its text box to shared objects.
Imports System.ComponentModel.Design
Imports System.IO
Imports System.Windows
Imports CommunityToolkit.Mvvm.DependencyInjection

Public Class UserControlRibbonWPF

    Public Sub New()
        ' Assigned before InitializeComponent, so the XAML elements inherit this context as they
        ' are built.
        DataContext = New WinformHostsRibbonWPF_MVVM_Toolkit.TextDataViewModel
        InitializeComponent()
    End Sub

    Private Sub UserControlRibbonWPF_Loaded(sender As Object, e As RoutedEventArgs) Handles MyBase.Loaded
        Try


            _textData.MyRibbonUserCtl = Me
            cTextDataVM.MyRibbonWPF = Me.RibbonWPF
            cTextDataVM.NotifyTestbox = ribbonTextBox


        Catch ex As Exception
            ' Failures get a timestamped Log.txt entry, then a message box from the registered
            ' service.
            File.AppendAllText(sAppPath & "\Log.txt", $"{Environment.NewLine}{Now.ToString & "; " & ex.ToString}")
            Dim msgboxservice As IMsgBoxService = Ioc.Default.GetService(Of IMsgBoxService)
            msgboxservice.Show("Unexpected error:" & vbNewLine & vbNewLine & ex.ToString, Nothing, MessageBoxButton.OK, MessageBoxImage.Hand, MessageBoxResult.None)
        End Try
    End Sub
End Class
