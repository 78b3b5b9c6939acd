' Holds shared references to the ribbon, its user control, a ribbon text box and the currently
' active TextBox and RichTextBox. The setters only store whatever value they are given, so the
' caller must keep `ActiveRichTextBox` pointing at the editor in use. Code that reads it, such as
' the formatting handlers, treats Nothing as "no editor" and does nothing.
Imports System.Windows.Controls.Ribbon
Imports System.Windows.Forms

Public Class TextData

    Private _NotifyTestbox As RibbonTextBox
    Private _ActiveTextBox As TextBox
    ''' <summary>
    ''' Because this field is declared WithEvents, assigning it through the setter moves any Handles
    ''' clauses tied to it from the old control to the new one.
    ''' </summary>
    Private WithEvents _ActiveRichTextBox As RichTextBox
    Private _MyRibbonWPF As Ribbon
    Private _MyRibbonUserCtl As UserControlRibbonWPF


    Public Property MyRibbonUserCtl() As UserControlRibbonWPF
        Get
            Return _MyRibbonUserCtl
        End Get
        Set(ByVal value As UserControlRibbonWPF)
            _MyRibbonUserCtl = value
        End Set
    End Property

    Public Property MyRibbonWPF() As Ribbon
        Get
            Return _MyRibbonWPF
        End Get
        Set(ByVal value As Ribbon)
            _MyRibbonWPF = value
        End Set
    End Property


    Public Property NotifyTestbox() As RibbonTextBox
        Get
            Return _NotifyTestbox
        End Get
        Set(ByVal value As RibbonTextBox)
            _NotifyTestbox = value
        End Set
    End Property

    Public Property ActiveTextBox() As TextBox
        Get
            Return _ActiveTextBox
        End Get
        Set(ByVal value As TextBox)
            _ActiveTextBox = value
        End Set
    End Property

    Public Property ActiveRichTextBox() As RichTextBox
        Get
            Return _ActiveRichTextBox
        End Get
        Set(ByVal value As RichTextBox)
            _ActiveRichTextBox = value
        End Set
    End Property


End Class
