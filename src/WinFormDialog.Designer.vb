<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WinFormDialog
	Inherits System.Windows.Forms.Form

	Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
	Friend UserControlDlgWindowWPF1 As UserControlDlgWindowWPF

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost
		Me.UserControlDlgWindowWPF1 = New UserControlDlgWindowWPF()
		Me.SuspendLayout()
		'
		'ElementHost1
		'
		Me.ElementHost1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ElementHost1.Location = New System.Drawing.Point(0, 0)
		Me.ElementHost1.Name = "ElementHost1"
		Me.ElementHost1.Size = New System.Drawing.Size(214, 61)
		Me.ElementHost1.TabIndex = 0
		Me.ElementHost1.Child = Me.UserControlDlgWindowWPF1
		'
		'WinFormDialog
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(214, 61)
		Me.Controls.Add(Me.ElementHost1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "WinFormDialog"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Dialog"
		Me.ResumeLayout(False)

	End Sub

End Class
