' Applies editing commands from a ribbon to whichever RichTextBox `_textData.ActiveRichTextBox`
' currently points at: bold, italic and underline toggles, alignment, letter case, bullets, text
' colours, undo and redo. It also provides three commands that open the font, search and image
' dialogs through services resolved from `Ioc.Default`. Every command is created once, when the
' object is built, and its read-only property hands back that same instance. Each handler reads
' the selection's state at the moment of the click and writes the result back, so no formatting
' state is kept here. Status text goes from `SetStatus` into a `StatusMessage`, which is sent
' through the inherited `Messenger`; failures in the guarded handlers are appended to Log.txt and
' shown in a message box.
Imports System.Windows.Forms
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Resources
Imports System.Windows.Input
Imports CommunityToolkit.Mvvm.ComponentModel
Imports CommunityToolkit.Mvvm.DependencyInjection
Imports CommunityToolkit.Mvvm.Input
Imports CommunityToolkit.Mvvm.Messaging

''' <summary>
''' Inheriting ObservableRecipient supplies the `Messenger` that `SetStatus` sends through; the
''' parameterless base constructor uses the toolkit's default weak-reference messenger.
''' </summary>
Public Class RichDataViewModel
    Inherits ObservableRecipient
    Private msg As String

	''' <summary>
	''' Each RelayCommand is built without a can-execute predicate, so the toolkit treats the font,
	''' search and image commands as always executable.
	''' </summary>
	Public Sub New()

		FontDlgCommand = New RelayCommand(AddressOf FontDlg)
		SearchDlgCommand = New RelayCommand(AddressOf SearchDialog)
		InsertImageCommand = New RelayCommand(AddressOf InsertImageDlg)

    End Sub
	Public Property FontDlgCommand As ICommand
	Public Property SearchDlgCommand As ICommand
	Public Property InsertImageCommand As ICommand


    ''' <summary>
    ''' These command objects are created as field initializers, which run before the constructor
    ''' body, so every property below returns a ready instance from the first binding onward.
    ''' </summary>
    Private _cmdMsg As New TextDataViewModel.Command(AddressOf SendMsgRibbonButton_Click)
    Private _cmdLe As New TextDataViewModel.Command(AddressOf LeftAlignRibbonButton_Click)
    Private _cmdCe As New TextDataViewModel.Command(AddressOf CenterRibbonButton_Click)
    Private _cmdRi As New TextDataViewModel.Command(AddressOf RightAlignRibbonButton_Click)

    Private _cmdB As New TextDataViewModel.Command(AddressOf BoldRibbonButton_Click)
    Private _cmdI As New TextDataViewModel.Command(AddressOf ItalicRibbonButton_Click)
    Private _cmdU As New TextDataViewModel.Command(AddressOf UnderlineRibbonButton_Click)

    Private _cmdUCase As New TextDataViewModel.Command(AddressOf UpperRibbonButton_Click)
    Private _cmdLCase As New TextDataViewModel.Command(AddressOf LowerRibbonButton_Click)

    Private _cmdBu As New TextDataViewModel.Command(AddressOf BulletsRibbonButton_Click)

    Private _cmdUndo As New TextDataViewModel.Command(AddressOf UndoRibbonButton_Click)
    Private _cmdRedo As New TextDataViewModel.Command(AddressOf RedoRibbonButton_Click)

    Private _cmdColBk As New TextDataViewModel.Command(AddressOf ColorBlackMenuItem_Click)
    Private _cmdColBl As New TextDataViewModel.Command(AddressOf ColorBlueMenuItem_Click)
    Private _cmdColGn As New TextDataViewModel.Command(AddressOf ColorGreenMenuItem_Click)
    Private _cmdColRd As New TextDataViewModel.Command(AddressOf ColorRedMenuItem_Click)
    Private _cmdColYw As New TextDataViewModel.Command(AddressOf ColorYellowMenuItem_Click)

    ''' <summary>
    ''' Each getter returns the stored field rather than building a new command, so a bound control
    ''' keeps the same command object for the life of this view model.
    ''' </summary>
    Public ReadOnly Property SendMsg As ICommand
        Get 
            Return _cmdMsg
        End Get
    End Property
    Public ReadOnly Property LeftAlign As ICommand
        Get 
            Return _cmdLe
        End Get
    End Property
    Public ReadOnly Property Center As ICommand
        Get 
            Return _cmdCe
        End Get
    End Property
    Public ReadOnly Property RightAlign As ICommand
        Get 
            Return _cmdRi
        End Get
    End Property
    Public ReadOnly Property Bold As ICommand
        Get 
            Return _cmdB
        End Get
    End Property

    Public ReadOnly Property Italic As ICommand
        Get 
            Return _cmdI
        End Get
    End Property
    Public ReadOnly Property Underline As ICommand
        Get 
            Return _cmdU
        End Get
    End Property
    Public ReadOnly Property Upper As ICommand
        Get 
            Return _cmdUCase
        End Get
    End Property
    Public ReadOnly Property Lower As ICommand
        Get 
            Return _cmdLCase
        End Get
    End Property

    Public ReadOnly Property Bullets As ICommand
        Get 
            Return _cmdBu
        End Get
    End Property
    Public ReadOnly Property Undo As ICommand
        Get 
            Return _cmdUndo
        End Get
    End Property
    Public ReadOnly Property Redo As ICommand
        Get 
            Return _cmdRedo
        End Get
    End Property
    Public ReadOnly Property ColorBlack As ICommand
        Get 
            Return _cmdColBk
        End Get
    End Property
    Public ReadOnly Property ColorBlue As ICommand
        Get 
            Return _cmdColBl
        End Get
    End Property
    Public ReadOnly Property ColorGreen As ICommand
        Get 
            Return _cmdColGn
        End Get
    End Property
    Public ReadOnly Property ColorRed As ICommand
        Get 
            Return _cmdColRd
        End Get
    End Property
    Public ReadOnly Property ColorYellow As ICommand
        Get 
            Return _cmdColYw
        End Get
    End Property
    
    ''' <summary>
    ''' The selection is checked twice: an empty selection ends the call early, and when there is no
    ''' active box the second check skips the work, so the click does nothing.
    ''' </summary>
    Private Sub BoldRibbonButton_Click()

        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            Dim cf As Font = _textData.ActiveRichTextBox.SelectionFont
            ' A selection that spans several fonts has no SelectionFont; it is left as it is.
            If cf Is Nothing Then Return
            Dim nFontStyle As FontStyle
            ' In VB `True` converts to -1, so `-CInt(flag)` is 1 or 0 and picks out each style
            ' bit. Example: a plain italic font (Bold False, Italic True, Underline False) gives
            ' 1·Bold + 1·Italic + 0 = Bold|Italic. Only these three styles are rebuilt, so no
            ' other style flag is carried into the new font.
            nFontStyle = -CInt(Not cf.Bold) * FontStyle.Bold
            nFontStyle = nFontStyle + (-CInt(cf.Italic) * FontStyle.Italic)
            nFontStyle = nFontStyle + (-CInt(cf.Underline) * FontStyle.Underline)
            _textData.ActiveRichTextBox.SelectionFont = New Font(cf.FontFamily, cf.Size, nFontStyle)
        End If

    End Sub

    

    ''' <summary>
    ''' This mirrors the bold handler, but the Italic bit is the one inverted while Bold and
    ''' Underline keep their current values.
    ''' </summary>
    Private Sub ItalicRibbonButton_Click()
        With _textData
            If .ActiveRichTextBox IsNot Nothing Then
                If .ActiveRichTextBox.SelectedText.Length = 0 Then Return
            End If

            If .ActiveRichTextBox IsNot Nothing Then
                Dim cf As Font = .ActiveRichTextBox.SelectionFont
                If cf Is Nothing Then Return
                Dim nFontStyle As FontStyle
                nFontStyle = -CInt(Not cf.Italic) * FontStyle.Italic
                nFontStyle = nFontStyle + (-CInt(cf.Bold) * FontStyle.Bold)
                nFontStyle = nFontStyle + (-CInt(cf.Underline) * FontStyle.Underline)
                .ActiveRichTextBox.SelectionFont = New Font(cf.FontFamily, cf.Size, nFontStyle)
            End If

        End With
    End Sub
    
    ''' <summary>
    ''' As in the bold handler, only the Underline bit is inverted and the other two styles are
    ''' copied from the current selection font.
    ''' </summary>
    Private Sub UnderlineRibbonButton_Click()
        With _textData
            If .ActiveRichTextBox IsNot Nothing Then
                If .ActiveRichTextBox.SelectedText.Length = 0 Then Return
            End If

            If .ActiveRichTextBox IsNot Nothing Then
                Dim cf As Font = .ActiveRichTextBox.SelectionFont
                If cf Is Nothing Then Return
                Dim nFontStyle As FontStyle
                nFontStyle = -CInt(Not cf.Underline) * FontStyle.Underline
                nFontStyle = nFontStyle + (-CInt(cf.Bold) * FontStyle.Bold)
                nFontStyle = nFontStyle + (-CInt(cf.Italic) * FontStyle.Italic)
                .ActiveRichTextBox.SelectionFont = New Font(cf.FontFamily, cf.Size, nFontStyle)
            End If

        End With
    End Sub
    


    ''' <summary>
    ''' `SelectionAlignment` applies to every paragraph the selection touches; the same
    ''' empty-selection guard as the style handlers ends the call when nothing is selected.
    ''' </summary>
    Private Sub LeftAlignRibbonButton_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If
        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionAlignment = HorizontalAlignment.Left
        End If
    End Sub
    
    Private Sub CenterRibbonButton_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionAlignment = HorizontalAlignment.Center
        End If
    End Sub

    Private Sub RightAlignRibbonButton_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionAlignment = HorizontalAlignment.Right
        End If
    End Sub
    
    ''' <summary>
    ''' Undo goes to the active box's own undo stack and does nothing when no box is active.
    ''' </summary>
    Private Sub UndoRibbonButton_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.Undo()
        End If
    End Sub
    

    Private Sub RedoRibbonButton_Click()
        Try
            If _textData.ActiveRichTextBox IsNot Nothing Then
                _textData.ActiveRichTextBox.Redo()
            End If
        Catch ex As System.Exception
            ' The log entry is a new line, the current time, "; " and the full exception text,
            ' appended to Log.txt under `sAppPath`; the message box shown next is resolved from
            ' `Ioc.Default` at the moment of the error.
            File.AppendAllText(sAppPath & "\Log.txt", $"{Environment.NewLine}{Now.ToString() & "; " & ex.ToString}")
            Dim svc = Ioc.Default.GetService(Of IMsgBoxService)()
            svc.Show("Unexpected error:" & vbCrLf & vbCrLf &
                  ex.ToString, Nothing, System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk, System.Windows.MessageBoxResult.None)
        End Try
    End Sub
    
    
    ''' <summary>
    ''' Sends a fixed test string through `SetStatus`. Because `StatusMessage` shows its text when
    ''' it is constructed, a click displays "Test Msg..." before the message is delivered to
    ''' recipients.
    ''' </summary>
    Private Sub SendMsgRibbonButton_Click()
        Try
           
            Dim testMsg As String = "Test Msg..."
            SetStatus("TextDataViewModel", testMsg)
        Catch ex As System.Exception
            File.AppendAllText(sAppPath & "\Log.txt", $"{Environment.NewLine}{Now.ToString() & "; " & ex.ToString}")
            Dim svc = Ioc.Default.GetService(Of IMsgBoxService)()
            svc.Show("Unexpected error:" & vbCrLf & vbCrLf &
                  ex.ToString, Nothing, System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk, System.Windows.MessageBoxResult.None)
        End Try

    End Sub

    ''' <summary>
    ''' `New StatusMessage(msg)` is evaluated before `Send`, so the message box it raises appears
    ''' first. The message then goes to every recipient registered for `StatusMessage` on this
    ''' instance's messenger, and any exception along that path is logged and shown.
    ''' </summary>
    Public Sub SetStatus(ByVal sender As String,ByVal msg As String)
        Try
            Messenger.Send(New StatusMessage(msg))


        Catch ex As System.Exception
            File.AppendAllText(sAppPath & "\Log.txt", $"{Environment.NewLine}{Now.ToString() & "; " & ex.ToString}")
            Dim svc = Ioc.Default.GetService(Of IMsgBoxService)()
            svc.Show("Unexpected error:" & vbCrLf & vbCrLf &
                  ex.ToString, Nothing, System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk, System.Windows.MessageBoxResult.None)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the selection with its lower-case form using the current culture; with an empty
    ''' selection an empty string is written back, so the text does not change.
    ''' </summary>
    Private Sub LowerRibbonButton_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectedText = _textData.ActiveRichTextBox.SelectedText.ToLower
        End If
    End Sub

    ''' <summary>
    ''' Same as the lower-case handler but using `ToUpper`.
    ''' </summary>
    Private Sub UpperRibbonButton_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectedText = _textData.ActiveRichTextBox.SelectedText.ToUpper
        End If
    End Sub

    ''' <summary>
    ''' `BulletIndent` belongs to the whole control, and the value 15 is used here as the on/off
    ''' marker. Example: with an indent of 0 the first click sets it to 15 and bullets the
    ''' selection; the next click sees 15, resets it to 0 and removes the bullets. The toggle
    ''' therefore follows the last click, not the bullet state of the current selection.
    ''' </summary>
    Private Sub BulletsRibbonButton_Click()
        With _textData
            If .ActiveRichTextBox Is Nothing Then Return
            If .ActiveRichTextBox.BulletIndent = 15 Then
                .ActiveRichTextBox.BulletIndent = 0
                .ActiveRichTextBox.SelectionBullet = False
            Else
                .ActiveRichTextBox.BulletIndent = 15
                .ActiveRichTextBox.SelectionBullet = True
            End If
        End With

    End Sub
    ''' <summary>
    ''' All five colour handlers follow the same pattern: return early on an empty selection, then
    ''' set `SelectionColor` only when a box is active.
    ''' </summary>
    Private Sub ColorBlackMenuItem_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionColor = System.Drawing.Color.Black
        End If
    End Sub

    Private Sub ColorBlueMenuItem_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionColor = System.Drawing.Color.Blue
        End If
    End Sub

    Private Sub ColorGreenMenuItem_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionColor = System.Drawing.Color.Green
        End If
    End Sub
    Private Sub ColorRedMenuItem_Click()
        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionColor = System.Drawing.Color.Red
        End If
    End Sub
    Private Sub ColorYellowMenuItem_Click()

        If _textData.ActiveRichTextBox IsNot Nothing Then
            If _textData.ActiveRichTextBox.SelectedText.Length = 0 Then Return
        End If

        If _textData.ActiveRichTextBox IsNot Nothing Then
            _textData.ActiveRichTextBox.SelectionColor = System.Drawing.Color.Yellow
        End If
    End Sub
    
    ''' <summary>
    ''' The font, search and image handlers each resolve their dialog service from `Ioc.Default`
    ''' when clicked and hand all of the dialog's work to that service.
    ''' </summary>
    Private Sub FontDlg()
        Dim svc = Ioc.Default.GetService(Of IFontDlgVM)()
        svc.FontDlg()
    End Sub

    Private Sub SearchDialog()
        Dim svc = Ioc.Default.GetService(Of ISearchDlgVM)()
        svc.SearchDlg()
    End Sub

    Private Sub InsertImageDlg()
       
        Dim svc = Ioc.Default.GetService(Of IPasteImageDlgVM)()
        svc.PasteImageDlg()
    End Sub
End Class
