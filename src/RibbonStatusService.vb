''' <summary>
''' Copies whether the shared WPF ribbon is minimized onto the main form's UserControlWPFisMinimized
''' property.
''' </summary>
Public Class RibbonStatusService
    Implements IRibbonStatusService

    Public Function RibbonStatus() As Boolean Implements IRibbonStatusService.RibbonStatus
        My.Forms.AppForm.UserControlWPFisMinimized = Mod_Public._textData.MyRibbonWPF.IsMinimized
    End Function
End Class
