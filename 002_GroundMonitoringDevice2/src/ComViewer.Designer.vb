<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComViewer
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.mmStatus = New DevExpress.XtraEditors.MemoEdit()
		CType(Me.mmStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'mmStatus
		'
		Me.mmStatus.Dock = System.Windows.Forms.DockStyle.Fill
		Me.mmStatus.Location = New System.Drawing.Point(0, 0)
		Me.mmStatus.Name = "mmStatus"
		Me.mmStatus.Size = New System.Drawing.Size(456, 588)
		Me.mmStatus.TabIndex = 0
		'
		'ComViewer
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
		Me.ClientSize = New System.Drawing.Size(456, 588)
		Me.Controls.Add(Me.mmStatus)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "ComViewer"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "ComViewer"
		Me.TopMost = True
		CType(Me.mmStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents mmStatus As DevExpress.XtraEditors.MemoEdit


End Class
