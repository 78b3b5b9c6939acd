' Hosts a WPF ribbon inside ElementHost1 and connects it to the WinForms text boxes through the
' shared cTextDataVM object. Load registers the dialog and status services as singletons in the
' toolkit's Ioc container, takes the ribbon from ElementHost1.Child, binds the close commands and
' removes the QAT buttons that were hidden last session. FormClosing writes the QAT state back to
' My.Settings, so Load and FormClosing form a round trip. Focus, mouse and text events decide
' which box is active and which rich-text ribbon controls are shown. Errors are appended to
' Log.txt under sAppPath, which Shown loads into LogRichTextBox.
Option Strict On
Option Explicit On
Option Infer On

Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Microsoft.Extensions.DependencyInjection

Public Class AppForm

#Region "Events related to Ribbon"
	''' <summary>
	''' Load replaces this instance with the control found in ElementHost1, and WithEvents moves the
	''' ContextMenuClosing handler to the new instance.
	''' </summary>
	Private WithEvents MyRibbonUserControl As New UserControlRibbonWPF
	Public ReadOnly Property CloseCommand As ICommand
		Get
			' Each Get builds a new RelayCommand, so the two close buttons hold separate command
			' objects that both run CloseMe.
			Return New CommunityToolkit.Mvvm.Input.RelayCommand(AddressOf CloseMe)
		End Get
	End Property
	Private Sub CloseMe()
		' Application.Exit raises FormClosing (not the obsolete Closing), so the QAT state is saved.
		System.Windows.Forms.Application.Exit()
	End Sub
	''' <summary>
	''' Assigning the property also resizes SplitContainer1, so the layout follows the ribbon's
	''' IsMinimized each time its context menu closes.
	''' </summary>
	Private Sub ContextMenuIsClosing() Handles MyRibbonUserControl.ContextMenuClosing
		Try
			'Store state of RibbonWPF. Needed to set proper size of SplitContainer1
			Me.UserControlWPFisMinimized = cTextDataVM.MyRibbonWPF.IsMinimized
		Catch ex As Exception
			'In case of error write it to the log file:
			System.IO.File.AppendAllText(sAppPath & "\Log.txt", ControlChars.NewLine & Now.ToString & "; " & ex.ToString)
		End Try
	End Sub
#End Region

	Private _RibbonSizeIsMinimized As Boolean

	Private Sub AppForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Try
			'Create an instance of the ServiceProvider and configuring the needed services for dependency injection.
			CommunityToolkit.Mvvm.DependencyInjection.Ioc.Default.ConfigureServices(
						  New ServiceCollection().AddSingleton(Of IMsgBoxService, MsgBoxService).
						  AddSingleton(Of IDialog)(New DialogVM).
						  AddSingleton(Of IOpenFileDlgVM)(New OpenFileDlgVM).
						  AddSingleton(Of IPasteImageDlgVM)(New PasteImageDlgVM).
						  AddSingleton(Of IRibbonStatusService)(New RibbonStatusService).
						  AddSingleton(Of ISaveAsFileDlgVM)(New SaveAsFileDlgVM).
						  AddSingleton(Of ISearchDlgVM)(New SearchDlgVM).
						  AddSingleton(Of IFontDlgVM)(New FontDlgVM).
						  BuildServiceProvider())

			'Defines wpf MyRibbonUserControl:
			Me.ElementHost1.Dock = System.Windows.Forms.DockStyle.Fill
			' If the hosted child is not a UserControlRibbonWPF, the cast throws; the catch only
			' logs it, so the close commands and QAT removals below are skipped.
			Me.MyRibbonUserControl = CType(Me.ElementHost1.Child, UserControlRibbonWPF)
			Me.MyRibbonUserControl.AppCmdClose.Command = Me.CloseCommand
			Me.MyRibbonUserControl.AppCmdCloseQAT.Command = Me.CloseCommand

			'Hide buttons in QAT according to last user settings:
			If My.Settings.AppCmdNewQAT_Visible = False Then
				' A removed button never loads, so FormClosing sees IsLoaded False and keeps the
				' setting False for the next start.
				Me.MyRibbonUserControl.RibbonWPF.QuickAccessToolBar.Items.Remove(Me.MyRibbonUserControl.AppCmdNewQAT)
			End If
			If My.Settings.AppCmdOpenQAT_Visible = False Then
				Me.MyRibbonUserControl.RibbonWPF.QuickAccessToolBar.Items.Remove(Me.MyRibbonUserControl.AppCmdOpenQAT)
			End If
			If My.Settings.AppCmdSaveAsQAT_Visible = False Then
				Me.MyRibbonUserControl.RibbonWPF.QuickAccessToolBar.Items.Remove(Me.MyRibbonUserControl.AppCmdSaveAsQAT)
			End If
			If My.Settings.AppCmdCloseQAT_Visible = False Then
				Me.MyRibbonUserControl.RibbonWPF.QuickAccessToolBar.Items.Remove(Me.MyRibbonUserControl.AppCmdCloseQAT)
			End If
		Catch ex As Exception
			'In case of error write it to the log file:
			System.IO.File.AppendAllText(sAppPath & "\Log.txt", ControlChars.NewLine & Now.ToString & "; " & ex.ToString)
		End Try
	End Sub

	Private Sub AppForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
		Try
			'Read Log file content to Log RichtextBOx:
			If System.IO.File.Exists(sAppPath & "\Log.txt") Then Me.LogRichTextBox.Text = ReadTextLines(sAppPath & "\Log.txt")

			' Shown runs after Load, so the ribbon control is already taken from ElementHost1; the
			' ribbon is made visible only at this point.
			With Me.MyRibbonUserControl
				'Set ribbon status:
				Me.UserControlWPFisMinimized = cTextDataVM.RibbonSizeIsMinimized

				'Activate ribbon:
				.TabHelp.IsEnabled = True
				.RibbonWPF.Visibility = Visibility.Visible
			End With

		Catch ex As Exception
			'In case of error write it to the log file:
			System.IO.File.AppendAllText(sAppPath & "\Log.txt", ControlChars.NewLine & Now.ToString & "; " & ex.ToString)
		End Try
	End Sub

	Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles PlainTextBox.Enter,
		PlainTextBox.MouseEnter, PlainTextBox.MouseClick, PlainTextBox.TextChanged

		' Only PlainTextBox is wired to this handler, so the cast always sees a TextBox.
		cTextDataVM.ActiveTextBox = CType(sender, System.Windows.Forms.TextBox)

		' At most one of ActiveTextBox and ActiveRichTextBox is set at a time, so Alt+N in KeyDown
		' clears only the box last entered.
		cTextDataVM.ActiveRichTextBox = Nothing
		Me.MyRibbonUserControl.StackpanelRT1.Visibility = Windows.Visibility.Hidden
		Me.MyRibbonUserControl.StackpanelRT2.Visibility = Windows.Visibility.Hidden
		Me.MyRibbonUserControl.ribbonComboBoxColor.Visibility = Windows.Visibility.Hidden
		Me.MyRibbonUserControl.FontsDlgRibbonButton.Visibility = Windows.Visibility.Hidden
		Me.MyRibbonUserControl.GraphicAlignRibbonButton.Visibility = Windows.Visibility.Hidden
	End Sub

	Private Sub RichTextBox_Enter(sender As Object, e As EventArgs) Handles WinformRichTextBox.Enter,
		WinformRichTextBox.MouseEnter, WinformRichTextBox.MouseClick, WinformRichTextBox.TextChanged,
		LogRichTextBox.Enter, LogRichTextBox.MouseEnter, LogRichTextBox.MouseClick, LogRichTextBox.TextChanged

		' LogRichTextBox counts as well, and because assigning its Text in Shown raises
		' TextChanged, it becomes the active box at startup whenever Log.txt exists.
		cTextDataVM.ActiveRichTextBox = CType(sender, System.Windows.Forms.RichTextBox)

		cTextDataVM.ActiveTextBox = Nothing
		Me.MyRibbonUserControl.StackpanelRT1.Visibility = Windows.Visibility.Visible
		Me.MyRibbonUserControl.StackpanelRT2.Visibility = Windows.Visibility.Visible
		Me.MyRibbonUserControl.ribbonComboBoxColor.Visibility = Windows.Visibility.Visible
		Me.MyRibbonUserControl.FontsDlgRibbonButton.Visibility = Windows.Visibility.Visible
		Me.MyRibbonUserControl.GraphicAlignRibbonButton.Visibility = Windows.Visibility.Visible
	End Sub


	Private blnIsMinimized As Boolean
	''' <summary>
	''' The setter calls RibbonWPF_SetSize even when the value does not change, so assigning the
	''' same value still reapplies the splitter size.
	''' </summary>
	Property UserControlWPFisMinimized As Boolean
		Get
			Return blnIsMinimized
		End Get
		Set(value As Boolean)
			blnIsMinimized = value
			Call Me.RibbonWPF_SetSize()
		End Set
	End Property
	''' <summary>
	''' Example: a minimized ribbon gives SplitterDistance 80, otherwise it is 160. If the panel
	''' size rules reject that value, the exception is logged and the old distance stays.
	''' </summary>
	Public Sub RibbonWPF_SetSize()
		Try
			If blnIsMinimized = False Then
				Me.SplitContainer1.SplitterDistance = 160
			ElseIf blnIsMinimized = True Then
				Me.SplitContainer1.SplitterDistance = 80
			End If
		Catch ex As Exception
			'In case of error write it to the log file:
			System.IO.File.AppendAllText(sAppPath & "\Log.txt", ControlChars.NewLine & Now.ToString & "; " & ex.ToString)
		End Try
	End Sub

	'Settings for QAT:
	Private Sub AppForm_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		'Save hide/show status of Ribbon QAT
		Try
			' IsLoaded reports whether the button is present in the live visual tree, which is
			' used here as the button's visible state.
			If Me.MyRibbonUserControl.AppCmdNewQAT.IsLoaded = False Then
				My.Settings.AppCmdNewQAT_Visible = False
			ElseIf Me.MyRibbonUserControl.AppCmdNewQAT.IsLoaded = True Then
				My.Settings.AppCmdNewQAT_Visible = True
			End If

			If Me.MyRibbonUserControl.AppCmdOpenQAT.IsLoaded = False Then
				My.Settings.AppCmdOpenQAT_Visible = False
			ElseIf Me.MyRibbonUserControl.AppCmdOpenQAT.IsLoaded = True Then
				My.Settings.AppCmdOpenQAT_Visible = True
			End If

			If Me.MyRibbonUserControl.AppCmdSaveAsQAT.IsLoaded = False Then
				My.Settings.AppCmdSaveAsQAT_Visible = False
			ElseIf Me.MyRibbonUserControl.AppCmdSaveAsQAT.IsLoaded = True Then
				My.Settings.AppCmdSaveAsQAT_Visible = True
			End If

			If Me.MyRibbonUserControl.AppCmdCloseQAT.IsLoaded = False Then
				My.Settings.AppCmdCloseQAT_Visible = False
			ElseIf Me.MyRibbonUserControl.AppCmdCloseQAT.IsLoaded = True Then
				My.Settings.AppCmdCloseQAT_Visible = True
			End If
		Catch ex As Exception
			'In case of error write it to the log file:
			System.IO.File.AppendAllText(sAppPath & "\Log.txt", ControlChars.NewLine & Now.ToString & "; " & ex.ToString)
		End Try
	End Sub

	'Shortcuts on Winform:
	Private Sub AppForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' Alt+N clears whichever box is active. Alt+O and Alt+S run the view model's dialog
		' commands, passing a string parameter.
		If (e.Alt = True) AndAlso (e.KeyCode = System.Windows.Forms.Keys.N) Then
			If Not cTextDataVM.ActiveRichTextBox Is Nothing Then cTextDataVM.ActiveRichTextBox.Clear()
			If Not cTextDataVM.ActiveTextBox Is Nothing Then cTextDataVM.ActiveTextBox.Clear()
		End If
		If (e.Alt = True) AndAlso (e.KeyCode = System.Windows.Forms.Keys.O) Then cTextDataVM.OpenFileDlgCommand.Execute("OpenFileDlg")
		If (e.Alt = True) AndAlso (e.KeyCode = System.Windows.Forms.Keys.S) Then cTextDataVM.SaveAsFileDlgCommand.Execute("SaveAsFileDlg")
	End Sub

End Class
