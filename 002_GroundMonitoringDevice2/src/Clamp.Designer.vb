<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Clamp
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clamp))
        Me.lblAD = New DevExpress.XtraEditors.LabelControl()
        Me.lblState = New DevExpress.XtraEditors.LabelControl()
        Me.spLower = New DevExpress.XtraEditors.SpinEdit()
        Me.spUpper = New DevExpress.XtraEditors.SpinEdit()
        Me.btnWriteLimits = New DevExpress.XtraEditors.SimpleButton()
        Me.picGreen = New DevExpress.XtraEditors.PictureEdit()
        Me.picRed = New DevExpress.XtraEditors.PictureEdit()
        Me.lblUpper = New DevExpress.XtraEditors.LabelControl()
        Me.lblLower = New DevExpress.XtraEditors.LabelControl()
        CType(Me.spLower.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spUpper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGreen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAD
        '
        resources.ApplyResources(Me.lblAD, "lblAD")
        Me.lblAD.Appearance.Font = CType(resources.GetObject("lblAD.Appearance.Font"), System.Drawing.Font)
        Me.lblAD.Appearance.FontSizeDelta = CType(resources.GetObject("lblAD.Appearance.FontSizeDelta"), Integer)
        Me.lblAD.Appearance.FontStyleDelta = CType(resources.GetObject("lblAD.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblAD.Appearance.GradientMode = CType(resources.GetObject("lblAD.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblAD.Appearance.Image = CType(resources.GetObject("lblAD.Appearance.Image"), System.Drawing.Image)
        Me.lblAD.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblAD.Name = "lblAD"
        '
        'lblState
        '
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.Appearance.Font = CType(resources.GetObject("lblState.Appearance.Font"), System.Drawing.Font)
        Me.lblState.Appearance.FontSizeDelta = CType(resources.GetObject("lblState.Appearance.FontSizeDelta"), Integer)
        Me.lblState.Appearance.FontStyleDelta = CType(resources.GetObject("lblState.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblState.Appearance.GradientMode = CType(resources.GetObject("lblState.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblState.Appearance.Image = CType(resources.GetObject("lblState.Appearance.Image"), System.Drawing.Image)
        Me.lblState.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblState.Name = "lblState"
        '
        'spLower
        '
        resources.ApplyResources(Me.spLower, "spLower")
        Me.spLower.Name = "spLower"
        Me.spLower.Properties.AccessibleDescription = resources.GetString("spLower.Properties.AccessibleDescription")
        Me.spLower.Properties.AccessibleName = resources.GetString("spLower.Properties.AccessibleName")
        Me.spLower.Properties.Appearance.Font = CType(resources.GetObject("spLower.Properties.Appearance.Font"), System.Drawing.Font)
        Me.spLower.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("spLower.Properties.Appearance.FontSizeDelta"), Integer)
        Me.spLower.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("spLower.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.spLower.Properties.Appearance.GradientMode = CType(resources.GetObject("spLower.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.spLower.Properties.Appearance.Image = CType(resources.GetObject("spLower.Properties.Appearance.Image"), System.Drawing.Image)
        Me.spLower.Properties.Appearance.Options.UseFont = True
        Me.spLower.Properties.AutoHeight = CType(resources.GetObject("spLower.Properties.AutoHeight"), Boolean)
        Me.spLower.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("spLower.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.spLower.Properties.IsFloatValue = False
        Me.spLower.Properties.Mask.AutoComplete = CType(resources.GetObject("spLower.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.spLower.Properties.Mask.BeepOnError = CType(resources.GetObject("spLower.Properties.Mask.BeepOnError"), Boolean)
        Me.spLower.Properties.Mask.EditMask = resources.GetString("spLower.Properties.Mask.EditMask")
        Me.spLower.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("spLower.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.spLower.Properties.Mask.MaskType = CType(resources.GetObject("spLower.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.spLower.Properties.Mask.PlaceHolder = CType(resources.GetObject("spLower.Properties.Mask.PlaceHolder"), Char)
        Me.spLower.Properties.Mask.SaveLiteral = CType(resources.GetObject("spLower.Properties.Mask.SaveLiteral"), Boolean)
        Me.spLower.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("spLower.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.spLower.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("spLower.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.spLower.Properties.MaxValue = New Decimal(New Integer() {255, 0, 0, 0})
        Me.spLower.Properties.MinValue = New Decimal(New Integer() {7, 0, 0, 0})
        Me.spLower.Properties.NullValuePrompt = resources.GetString("spLower.Properties.NullValuePrompt")
        Me.spLower.Properties.NullValuePromptShowForEmptyValue = CType(resources.GetObject("spLower.Properties.NullValuePromptShowForEmptyValue"), Boolean)
        '
        'spUpper
        '
        resources.ApplyResources(Me.spUpper, "spUpper")
        Me.spUpper.Name = "spUpper"
        Me.spUpper.Properties.AccessibleDescription = resources.GetString("spUpper.Properties.AccessibleDescription")
        Me.spUpper.Properties.AccessibleName = resources.GetString("spUpper.Properties.AccessibleName")
        Me.spUpper.Properties.Appearance.Font = CType(resources.GetObject("spUpper.Properties.Appearance.Font"), System.Drawing.Font)
        Me.spUpper.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("spUpper.Properties.Appearance.FontSizeDelta"), Integer)
        Me.spUpper.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("spUpper.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.spUpper.Properties.Appearance.GradientMode = CType(resources.GetObject("spUpper.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.spUpper.Properties.Appearance.Image = CType(resources.GetObject("spUpper.Properties.Appearance.Image"), System.Drawing.Image)
        Me.spUpper.Properties.Appearance.Options.UseFont = True
        Me.spUpper.Properties.AutoHeight = CType(resources.GetObject("spUpper.Properties.AutoHeight"), Boolean)
        Me.spUpper.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("spUpper.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.spUpper.Properties.IsFloatValue = False
        Me.spUpper.Properties.Mask.AutoComplete = CType(resources.GetObject("spUpper.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.spUpper.Properties.Mask.BeepOnError = CType(resources.GetObject("spUpper.Properties.Mask.BeepOnError"), Boolean)
        Me.spUpper.Properties.Mask.EditMask = resources.GetString("spUpper.Properties.Mask.EditMask")
        Me.spUpper.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("spUpper.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.spUpper.Properties.Mask.MaskType = CType(resources.GetObject("spUpper.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.spUpper.Properties.Mask.PlaceHolder = CType(resources.GetObject("spUpper.Properties.Mask.PlaceHolder"), Char)
        Me.spUpper.Properties.Mask.SaveLiteral = CType(resources.GetObject("spUpper.Properties.Mask.SaveLiteral"), Boolean)
        Me.spUpper.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("spUpper.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.spUpper.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("spUpper.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.spUpper.Properties.MaxValue = New Decimal(New Integer() {255, 0, 0, 0})
        Me.spUpper.Properties.MinValue = New Decimal(New Integer() {7, 0, 0, 0})
        Me.spUpper.Properties.NullValuePrompt = resources.GetString("spUpper.Properties.NullValuePrompt")
        Me.spUpper.Properties.NullValuePromptShowForEmptyValue = CType(resources.GetObject("spUpper.Properties.NullValuePromptShowForEmptyValue"), Boolean)
        '
        'btnWriteLimits
        '
        resources.ApplyResources(Me.btnWriteLimits, "btnWriteLimits")
        Me.btnWriteLimits.Appearance.BackColor = CType(resources.GetObject("btnWriteLimits.Appearance.BackColor"), System.Drawing.Color)
        Me.btnWriteLimits.Appearance.BackColor2 = CType(resources.GetObject("btnWriteLimits.Appearance.BackColor2"), System.Drawing.Color)
        Me.btnWriteLimits.Appearance.Font = CType(resources.GetObject("btnWriteLimits.Appearance.Font"), System.Drawing.Font)
        Me.btnWriteLimits.Appearance.FontSizeDelta = CType(resources.GetObject("btnWriteLimits.Appearance.FontSizeDelta"), Integer)
        Me.btnWriteLimits.Appearance.FontStyleDelta = CType(resources.GetObject("btnWriteLimits.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnWriteLimits.Appearance.ForeColor = CType(resources.GetObject("btnWriteLimits.Appearance.ForeColor"), System.Drawing.Color)
        Me.btnWriteLimits.Appearance.GradientMode = CType(resources.GetObject("btnWriteLimits.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnWriteLimits.Appearance.Image = CType(resources.GetObject("btnWriteLimits.Appearance.Image"), System.Drawing.Image)
        Me.btnWriteLimits.Appearance.Options.UseBackColor = True
        Me.btnWriteLimits.Appearance.Options.UseFont = True
        Me.btnWriteLimits.Appearance.Options.UseForeColor = True
        Me.btnWriteLimits.Appearance.Options.UseTextOptions = True
        Me.btnWriteLimits.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btnWriteLimits.AppearanceDisabled.FontSizeDelta = CType(resources.GetObject("btnWriteLimits.AppearanceDisabled.FontSizeDelta"), Integer)
        Me.btnWriteLimits.AppearanceDisabled.FontStyleDelta = CType(resources.GetObject("btnWriteLimits.AppearanceDisabled.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnWriteLimits.AppearanceDisabled.ForeColor = CType(resources.GetObject("btnWriteLimits.AppearanceDisabled.ForeColor"), System.Drawing.Color)
        Me.btnWriteLimits.AppearanceDisabled.GradientMode = CType(resources.GetObject("btnWriteLimits.AppearanceDisabled.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnWriteLimits.AppearanceDisabled.Image = CType(resources.GetObject("btnWriteLimits.AppearanceDisabled.Image"), System.Drawing.Image)
        Me.btnWriteLimits.AppearanceDisabled.Options.UseForeColor = True
        Me.btnWriteLimits.BackgroundImage = My.Resources.Resources.btnPodklad
        Me.btnWriteLimits.Image = My.Resources.Resources.write
        Me.btnWriteLimits.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnWriteLimits.LookAndFeel.SkinName = "Blueprint"
        Me.btnWriteLimits.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnWriteLimits.Name = "btnWriteLimits"
        '
        'picGreen
        '
        resources.ApplyResources(Me.picGreen, "picGreen")
        Me.picGreen.Cursor = System.Windows.Forms.Cursors.Default
        Me.picGreen.EditValue = My.Resources.Resources.light_grey
        Me.picGreen.Name = "picGreen"
        Me.picGreen.Properties.AccessibleDescription = resources.GetString("picGreen.Properties.AccessibleDescription")
        Me.picGreen.Properties.AccessibleName = resources.GetString("picGreen.Properties.AccessibleName")
        Me.picGreen.Properties.Appearance.BackColor = CType(resources.GetObject("picGreen.Properties.Appearance.BackColor"), System.Drawing.Color)
        Me.picGreen.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("picGreen.Properties.Appearance.FontSizeDelta"), Integer)
        Me.picGreen.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("picGreen.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.picGreen.Properties.Appearance.GradientMode = CType(resources.GetObject("picGreen.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.picGreen.Properties.Appearance.Image = CType(resources.GetObject("picGreen.Properties.Appearance.Image"), System.Drawing.Image)
        Me.picGreen.Properties.Appearance.Options.UseBackColor = True
        Me.picGreen.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picGreen.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        '
        'picRed
        '
        resources.ApplyResources(Me.picRed, "picRed")
        Me.picRed.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRed.EditValue = My.Resources.Resources.light_grey
        Me.picRed.Name = "picRed"
        Me.picRed.Properties.AccessibleDescription = resources.GetString("picRed.Properties.AccessibleDescription")
        Me.picRed.Properties.AccessibleName = resources.GetString("picRed.Properties.AccessibleName")
        Me.picRed.Properties.Appearance.BackColor = CType(resources.GetObject("picRed.Properties.Appearance.BackColor"), System.Drawing.Color)
        Me.picRed.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("picRed.Properties.Appearance.FontSizeDelta"), Integer)
        Me.picRed.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("picRed.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.picRed.Properties.Appearance.GradientMode = CType(resources.GetObject("picRed.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.picRed.Properties.Appearance.Image = CType(resources.GetObject("picRed.Properties.Appearance.Image"), System.Drawing.Image)
        Me.picRed.Properties.Appearance.Options.UseBackColor = True
        Me.picRed.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picRed.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        '
        'lblUpper
        '
        resources.ApplyResources(Me.lblUpper, "lblUpper")
        Me.lblUpper.Appearance.Font = CType(resources.GetObject("lblUpper.Appearance.Font"), System.Drawing.Font)
        Me.lblUpper.Appearance.FontSizeDelta = CType(resources.GetObject("lblUpper.Appearance.FontSizeDelta"), Integer)
        Me.lblUpper.Appearance.FontStyleDelta = CType(resources.GetObject("lblUpper.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblUpper.Appearance.GradientMode = CType(resources.GetObject("lblUpper.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblUpper.Appearance.Image = CType(resources.GetObject("lblUpper.Appearance.Image"), System.Drawing.Image)
        Me.lblUpper.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUpper.Name = "lblUpper"
        '
        'lblLower
        '
        resources.ApplyResources(Me.lblLower, "lblLower")
        Me.lblLower.Appearance.Font = CType(resources.GetObject("lblLower.Appearance.Font"), System.Drawing.Font)
        Me.lblLower.Appearance.FontSizeDelta = CType(resources.GetObject("lblLower.Appearance.FontSizeDelta"), Integer)
        Me.lblLower.Appearance.FontStyleDelta = CType(resources.GetObject("lblLower.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblLower.Appearance.GradientMode = CType(resources.GetObject("lblLower.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblLower.Appearance.Image = CType(resources.GetObject("lblLower.Appearance.Image"), System.Drawing.Image)
        Me.lblLower.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblLower.Name = "lblLower"
        '
        'Clamp
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblLower)
        Me.Controls.Add(Me.lblUpper)
        Me.Controls.Add(Me.btnWriteLimits)
        Me.Controls.Add(Me.spUpper)
        Me.Controls.Add(Me.spLower)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lblAD)
        Me.Controls.Add(Me.picGreen)
        Me.Controls.Add(Me.picRed)
        Me.Name = "Clamp"
        CType(Me.spLower.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spUpper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGreen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picRed As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picGreen As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblAD As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spLower As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spUpper As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnWriteLimits As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblUpper As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLower As DevExpress.XtraEditors.LabelControl
End Class
