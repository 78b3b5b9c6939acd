Imports System.Windows.Controls.Ribbon
Imports System.Windows.Forms
Imports System.Windows.Input
Imports CommunityToolkit.Mvvm.DependencyInjection
Imports CommunityToolkit.Mvvm.Input

''' <summary>
''' The ribbon's view model: RichDataViewModel's commands plus the file commands. The editors and
''' the ribbon are kept in Mod_Public._textData, so every instance sees the same boxes.
''' </summary>
Public Class TextDataViewModel
    Inherits RichDataViewModel

    Public Sub New()
        OpenFileDlgCommand = New RelayCommand(AddressOf OpenFileDlg)
        SaveAsFileDlgCommand = New RelayCommand(AddressOf SaveAsFileDlg)
    End Sub
    Public Property OpenFileDlgCommand As ICommand
    Public Property SaveAsFileDlgCommand As ICommand

    Public Property ActiveRichTextBox() As RichTextBox
        Get
            Return _textData.ActiveRichTextBox
        End Get
        Set(ByVal value As RichTextBox)
            _textData.ActiveRichTextBox = value
        End Set
    End Property

    Public Property ActiveTextBox() As TextBox
        Get
            Return _textData.ActiveTextBox
        End Get
        Set(ByVal value As TextBox)
            _textData.ActiveTextBox = value
        End Set
    End Property

    Public Property MyRibbonWPF() As Ribbon
        Get
            Return _textData.MyRibbonWPF
        End Get
        Set(ByVal value As Ribbon)
            _textData.MyRibbonWPF = value
        End Set
    End Property

    Public Property NotifyTestbox() As RibbonTextBox
        Get
            Return _textData.NotifyTestbox
        End Get
        Set(ByVal value As RibbonTextBox)
            _textData.NotifyTestbox = value
        End Set
    End Property

    ''' <summary>
    ''' Whether the ribbon in MyRibbonWPF is minimized.
    ''' </summary>
    Public ReadOnly Property RibbonSizeIsMinimized() As Boolean
        Get
            Return MyRibbonWPF.IsMinimized
        End Get
    End Property

    Private Sub OpenFileDlg()
        Dim svc = Ioc.Default.GetService(Of IOpenFileDlgVM)()
        svc.OpenFileDlg()
    End Sub

    Private Sub SaveAsFileDlg()
        Dim svc = Ioc.Default.GetService(Of ISaveAsFileDlgVM)()
        svc.SaveAsFileDlg()
    End Sub

    ''' <summary>
    ''' Runs the Action it is made with; the command parameter is not passed on.
    ''' </summary>
    Public Class Command
        Implements ICommand

        Private ReadOnly _action As Action

        Public Sub New(ByVal action As Action)
            _action = action
        End Sub

        Public Event CanExecuteChanged As EventHandler Implements ICommand.CanExecuteChanged

        Public Function CanExecute(parameter As Object) As Boolean Implements ICommand.CanExecute
            Return True
        End Function

        Public Sub Execute(parameter As Object) Implements ICommand.Execute
            _action()
        End Sub
    End Class
End Class
