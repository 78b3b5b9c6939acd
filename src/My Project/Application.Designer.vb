Namespace My

    ''' <summary>
    ''' Starts the program with AppForm as its main form and saves My.Settings on exit.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            Me.SaveMySettingsOnExit = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WinformHostsRibbonWPF_MVVM_Toolkit.AppForm
        End Sub
    End Class
End Namespace
