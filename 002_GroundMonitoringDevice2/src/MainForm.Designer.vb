Partial Class MainForm
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.pcClamp1 = New DevExpress.XtraEditors.PanelControl()
        Me.pcClamp2 = New DevExpress.XtraEditors.PanelControl()
        Me.lblStatusPin = New DevExpress.XtraEditors.LabelControl()
        Me.COMPort = New System.IO.Ports.SerialPort(Me.components)
        Me.mmStatus = New DevExpress.XtraEditors.MemoEdit()
        Me.lblClamp1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblClamp2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblBigBag = New DevExpress.XtraEditors.LabelControl()
        Me.pcBigBag = New DevExpress.XtraEditors.PanelControl()
        Me.lblSN = New DevExpress.XtraEditors.LabelControl()
        Me.lblFW = New DevExpress.XtraEditors.LabelControl()
        Me.gcDevice = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lblBLE = New DevExpress.XtraEditors.LabelControl()
        Me.lblClassic = New DevExpress.XtraEditors.LabelControl()
        Me.tgBT = New DevExpress.XtraEditors.ToggleSwitch()
        Me.lblWD = New DevExpress.XtraEditors.LabelControl()
        Me.picBLE = New DevExpress.XtraEditors.PictureEdit()
        Me.picWatchDog = New DevExpress.XtraEditors.PictureEdit()
        Me.lblStatusBLE = New DevExpress.XtraEditors.LabelControl()
        Me.btnConnect = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbCOM = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.picRefresh = New DevExpress.XtraEditors.PictureEdit()
        Me.cmbLanguage = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.picBack = New DevExpress.XtraEditors.PictureEdit()
        Me.btnReload = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEditSN = New DevExpress.XtraEditors.SimpleButton()
        Me.gcFunctions = New DevExpress.XtraEditors.GroupControl()
        Me.btnServiceMode = New DevExpress.XtraEditors.SimpleButton()
        Me.lblVersion = New DevExpress.XtraEditors.LabelControl()
        Me.gcServiceMode = New DevExpress.XtraEditors.GroupControl()
        Me.chcBB = New System.Windows.Forms.CheckBox()
        Me.chcTC = New System.Windows.Forms.CheckBox()
        Me.chcClamp2 = New System.Windows.Forms.CheckBox()
        Me.chcClamp1 = New System.Windows.Forms.CheckBox()
        Me.chcRelay2 = New System.Windows.Forms.CheckBox()
        Me.chcFlashing2 = New System.Windows.Forms.CheckBox()
        Me.chcRelay1 = New System.Windows.Forms.CheckBox()
        Me.chcFlashing1 = New System.Windows.Forms.CheckBox()
        Me.lblDebug = New DevExpress.XtraEditors.LabelControl()
        CType(Me.pcClamp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcClamp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mmStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcBigBag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDevice.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.tgBT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBLE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWatchDog.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCOM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbLanguage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFunctions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFunctions.SuspendLayout()
        CType(Me.gcServiceMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcServiceMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'pcClamp1
        '
        resources.ApplyResources(Me.pcClamp1, "pcClamp1")
        Me.pcClamp1.Name = "pcClamp1"
        '
        'pcClamp2
        '
        resources.ApplyResources(Me.pcClamp2, "pcClamp2")
        Me.pcClamp2.Name = "pcClamp2"
        '
        'lblStatusPin
        '
        resources.ApplyResources(Me.lblStatusPin, "lblStatusPin")
        Me.lblStatusPin.Appearance.Font = CType(resources.GetObject("lblStatusPin.Appearance.Font"), System.Drawing.Font)
        Me.lblStatusPin.Appearance.FontSizeDelta = CType(resources.GetObject("lblStatusPin.Appearance.FontSizeDelta"), Integer)
        Me.lblStatusPin.Appearance.FontStyleDelta = CType(resources.GetObject("lblStatusPin.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblStatusPin.Appearance.GradientMode = CType(resources.GetObject("lblStatusPin.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblStatusPin.Appearance.Image = CType(resources.GetObject("lblStatusPin.Appearance.Image"), System.Drawing.Image)
        Me.lblStatusPin.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblStatusPin.Name = "lblStatusPin"
        '
        'COMPort
        '
        Me.COMPort.ReadTimeout = 2000
        Me.COMPort.WriteTimeout = 2000
        '
        'mmStatus
        '
        resources.ApplyResources(Me.mmStatus, "mmStatus")
        Me.mmStatus.Name = "mmStatus"
        Me.mmStatus.Properties.AccessibleDescription = resources.GetString("mmStatus.Properties.AccessibleDescription")
        Me.mmStatus.Properties.AccessibleName = resources.GetString("mmStatus.Properties.AccessibleName")
        Me.mmStatus.Properties.Appearance.Font = CType(resources.GetObject("mmStatus.Properties.Appearance.Font"), System.Drawing.Font)
        Me.mmStatus.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("mmStatus.Properties.Appearance.FontSizeDelta"), Integer)
        Me.mmStatus.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("mmStatus.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.mmStatus.Properties.Appearance.GradientMode = CType(resources.GetObject("mmStatus.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.mmStatus.Properties.Appearance.Image = CType(resources.GetObject("mmStatus.Properties.Appearance.Image"), System.Drawing.Image)
        Me.mmStatus.Properties.Appearance.Options.UseFont = True
        Me.mmStatus.Properties.NullValuePrompt = resources.GetString("mmStatus.Properties.NullValuePrompt")
        Me.mmStatus.Properties.NullValuePromptShowForEmptyValue = CType(resources.GetObject("mmStatus.Properties.NullValuePromptShowForEmptyValue"), Boolean)
        '
        'lblClamp1
        '
        resources.ApplyResources(Me.lblClamp1, "lblClamp1")
        Me.lblClamp1.Appearance.Font = CType(resources.GetObject("lblClamp1.Appearance.Font"), System.Drawing.Font)
        Me.lblClamp1.Appearance.FontSizeDelta = CType(resources.GetObject("lblClamp1.Appearance.FontSizeDelta"), Integer)
        Me.lblClamp1.Appearance.FontStyleDelta = CType(resources.GetObject("lblClamp1.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblClamp1.Appearance.GradientMode = CType(resources.GetObject("lblClamp1.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblClamp1.Appearance.Image = CType(resources.GetObject("lblClamp1.Appearance.Image"), System.Drawing.Image)
        Me.lblClamp1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblClamp1.Name = "lblClamp1"
        '
        'lblClamp2
        '
        resources.ApplyResources(Me.lblClamp2, "lblClamp2")
        Me.lblClamp2.Appearance.Font = CType(resources.GetObject("lblClamp2.Appearance.Font"), System.Drawing.Font)
        Me.lblClamp2.Appearance.FontSizeDelta = CType(resources.GetObject("lblClamp2.Appearance.FontSizeDelta"), Integer)
        Me.lblClamp2.Appearance.FontStyleDelta = CType(resources.GetObject("lblClamp2.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblClamp2.Appearance.GradientMode = CType(resources.GetObject("lblClamp2.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblClamp2.Appearance.Image = CType(resources.GetObject("lblClamp2.Appearance.Image"), System.Drawing.Image)
        Me.lblClamp2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblClamp2.Name = "lblClamp2"
        '
        'lblBigBag
        '
        resources.ApplyResources(Me.lblBigBag, "lblBigBag")
        Me.lblBigBag.Appearance.Font = CType(resources.GetObject("lblBigBag.Appearance.Font"), System.Drawing.Font)
        Me.lblBigBag.Appearance.FontSizeDelta = CType(resources.GetObject("lblBigBag.Appearance.FontSizeDelta"), Integer)
        Me.lblBigBag.Appearance.FontStyleDelta = CType(resources.GetObject("lblBigBag.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblBigBag.Appearance.GradientMode = CType(resources.GetObject("lblBigBag.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblBigBag.Appearance.Image = CType(resources.GetObject("lblBigBag.Appearance.Image"), System.Drawing.Image)
        Me.lblBigBag.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblBigBag.Name = "lblBigBag"
        '
        'pcBigBag
        '
        resources.ApplyResources(Me.pcBigBag, "pcBigBag")
        Me.pcBigBag.Name = "pcBigBag"
        '
        'lblSN
        '
        resources.ApplyResources(Me.lblSN, "lblSN")
        Me.lblSN.Appearance.BackColor = CType(resources.GetObject("lblSN.Appearance.BackColor"), System.Drawing.Color)
        Me.lblSN.Appearance.Font = CType(resources.GetObject("lblSN.Appearance.Font"), System.Drawing.Font)
        Me.lblSN.Appearance.FontSizeDelta = CType(resources.GetObject("lblSN.Appearance.FontSizeDelta"), Integer)
        Me.lblSN.Appearance.FontStyleDelta = CType(resources.GetObject("lblSN.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblSN.Appearance.ForeColor = CType(resources.GetObject("lblSN.Appearance.ForeColor"), System.Drawing.Color)
        Me.lblSN.Appearance.GradientMode = CType(resources.GetObject("lblSN.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblSN.Appearance.Image = CType(resources.GetObject("lblSN.Appearance.Image"), System.Drawing.Image)
        Me.lblSN.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblSN.Name = "lblSN"
        '
        'lblFW
        '
        resources.ApplyResources(Me.lblFW, "lblFW")
        Me.lblFW.Appearance.BackColor = CType(resources.GetObject("lblFW.Appearance.BackColor"), System.Drawing.Color)
        Me.lblFW.Appearance.Font = CType(resources.GetObject("lblFW.Appearance.Font"), System.Drawing.Font)
        Me.lblFW.Appearance.FontSizeDelta = CType(resources.GetObject("lblFW.Appearance.FontSizeDelta"), Integer)
        Me.lblFW.Appearance.FontStyleDelta = CType(resources.GetObject("lblFW.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblFW.Appearance.ForeColor = CType(resources.GetObject("lblFW.Appearance.ForeColor"), System.Drawing.Color)
        Me.lblFW.Appearance.GradientMode = CType(resources.GetObject("lblFW.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblFW.Appearance.Image = CType(resources.GetObject("lblFW.Appearance.Image"), System.Drawing.Image)
        Me.lblFW.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblFW.Name = "lblFW"
        '
        'gcDevice
        '
        resources.ApplyResources(Me.gcDevice, "gcDevice")
        Me.gcDevice.Appearance.BackColor = CType(resources.GetObject("gcDevice.Appearance.BackColor"), System.Drawing.Color)
        Me.gcDevice.Appearance.BackColor2 = CType(resources.GetObject("gcDevice.Appearance.BackColor2"), System.Drawing.Color)
        Me.gcDevice.Appearance.FontSizeDelta = CType(resources.GetObject("gcDevice.Appearance.FontSizeDelta"), Integer)
        Me.gcDevice.Appearance.FontStyleDelta = CType(resources.GetObject("gcDevice.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.gcDevice.Appearance.GradientMode = CType(resources.GetObject("gcDevice.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.gcDevice.Appearance.Image = CType(resources.GetObject("gcDevice.Appearance.Image"), System.Drawing.Image)
        Me.gcDevice.Appearance.Options.UseBackColor = True
        Me.gcDevice.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.gcDevice.Controls.Add(Me.GroupControl1)
        Me.gcDevice.Controls.Add(Me.lblWD)
        Me.gcDevice.Controls.Add(Me.lblStatusPin)
        Me.gcDevice.Controls.Add(Me.picBLE)
        Me.gcDevice.Controls.Add(Me.picWatchDog)
        Me.gcDevice.Controls.Add(Me.lblStatusBLE)
        Me.gcDevice.Controls.Add(Me.btnConnect)
        Me.gcDevice.Controls.Add(Me.cmbCOM)
        Me.gcDevice.Controls.Add(Me.picRefresh)
        Me.gcDevice.Controls.Add(Me.cmbLanguage)
        Me.gcDevice.Controls.Add(Me.btnRefresh)
        Me.gcDevice.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcDevice.Name = "gcDevice"
        Me.gcDevice.ShowCaption = False
        '
        'GroupControl1
        '
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Controls.Add(Me.lblBLE)
        Me.GroupControl1.Controls.Add(Me.lblClassic)
        Me.GroupControl1.Controls.Add(Me.tgBT)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        '
        'lblBLE
        '
        resources.ApplyResources(Me.lblBLE, "lblBLE")
        Me.lblBLE.Appearance.Font = CType(resources.GetObject("lblBLE.Appearance.Font"), System.Drawing.Font)
        Me.lblBLE.Appearance.FontSizeDelta = CType(resources.GetObject("lblBLE.Appearance.FontSizeDelta"), Integer)
        Me.lblBLE.Appearance.FontStyleDelta = CType(resources.GetObject("lblBLE.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblBLE.Appearance.GradientMode = CType(resources.GetObject("lblBLE.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblBLE.Appearance.Image = CType(resources.GetObject("lblBLE.Appearance.Image"), System.Drawing.Image)
        Me.lblBLE.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblBLE.Name = "lblBLE"
        '
        'lblClassic
        '
        resources.ApplyResources(Me.lblClassic, "lblClassic")
        Me.lblClassic.Appearance.Font = CType(resources.GetObject("lblClassic.Appearance.Font"), System.Drawing.Font)
        Me.lblClassic.Appearance.FontSizeDelta = CType(resources.GetObject("lblClassic.Appearance.FontSizeDelta"), Integer)
        Me.lblClassic.Appearance.FontStyleDelta = CType(resources.GetObject("lblClassic.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblClassic.Appearance.GradientMode = CType(resources.GetObject("lblClassic.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblClassic.Appearance.Image = CType(resources.GetObject("lblClassic.Appearance.Image"), System.Drawing.Image)
        Me.lblClassic.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblClassic.Name = "lblClassic"
        '
        'tgBT
        '
        resources.ApplyResources(Me.tgBT, "tgBT")
        Me.tgBT.Name = "tgBT"
        Me.tgBT.Properties.AccessibleDescription = resources.GetString("tgBT.Properties.AccessibleDescription")
        Me.tgBT.Properties.AccessibleName = resources.GetString("tgBT.Properties.AccessibleName")
        Me.tgBT.Properties.Appearance.Font = CType(resources.GetObject("tgBT.Properties.Appearance.Font"), System.Drawing.Font)
        Me.tgBT.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("tgBT.Properties.Appearance.FontSizeDelta"), Integer)
        Me.tgBT.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("tgBT.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.tgBT.Properties.Appearance.GradientMode = CType(resources.GetObject("tgBT.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.tgBT.Properties.Appearance.Image = CType(resources.GetObject("tgBT.Properties.Appearance.Image"), System.Drawing.Image)
        Me.tgBT.Properties.Appearance.Options.UseFont = True
        Me.tgBT.Properties.AutoHeight = CType(resources.GetObject("tgBT.Properties.AutoHeight"), Boolean)
        Me.tgBT.Properties.OffText = resources.GetString("tgBT.Properties.OffText")
        Me.tgBT.Properties.OnText = resources.GetString("tgBT.Properties.OnText")
        '
        'lblWD
        '
        resources.ApplyResources(Me.lblWD, "lblWD")
        Me.lblWD.Appearance.Font = CType(resources.GetObject("lblWD.Appearance.Font"), System.Drawing.Font)
        Me.lblWD.Appearance.FontSizeDelta = CType(resources.GetObject("lblWD.Appearance.FontSizeDelta"), Integer)
        Me.lblWD.Appearance.FontStyleDelta = CType(resources.GetObject("lblWD.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblWD.Appearance.GradientMode = CType(resources.GetObject("lblWD.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblWD.Appearance.Image = CType(resources.GetObject("lblWD.Appearance.Image"), System.Drawing.Image)
        Me.lblWD.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblWD.Name = "lblWD"
        '
        'picBLE
        '
        resources.ApplyResources(Me.picBLE, "picBLE")
        Me.picBLE.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBLE.EditValue = Global.GroundMonitoringDevice2.My.Resources.Resources.BT_OFF
        Me.picBLE.Name = "picBLE"
        Me.picBLE.Properties.AccessibleDescription = resources.GetString("picBLE.Properties.AccessibleDescription")
        Me.picBLE.Properties.AccessibleName = resources.GetString("picBLE.Properties.AccessibleName")
        Me.picBLE.Properties.Appearance.BackColor = CType(resources.GetObject("picBLE.Properties.Appearance.BackColor"), System.Drawing.Color)
        Me.picBLE.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("picBLE.Properties.Appearance.FontSizeDelta"), Integer)
        Me.picBLE.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("picBLE.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.picBLE.Properties.Appearance.GradientMode = CType(resources.GetObject("picBLE.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.picBLE.Properties.Appearance.Image = CType(resources.GetObject("picBLE.Properties.Appearance.Image"), System.Drawing.Image)
        Me.picBLE.Properties.Appearance.Options.UseBackColor = True
        Me.picBLE.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picBLE.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        '
        'picWatchDog
        '
        resources.ApplyResources(Me.picWatchDog, "picWatchDog")
        Me.picWatchDog.Cursor = System.Windows.Forms.Cursors.Default
        Me.picWatchDog.EditValue = Global.GroundMonitoringDevice2.My.Resources.Resources.light_R_OFF
        Me.picWatchDog.Name = "picWatchDog"
        Me.picWatchDog.Properties.AccessibleDescription = resources.GetString("picWatchDog.Properties.AccessibleDescription")
        Me.picWatchDog.Properties.AccessibleName = resources.GetString("picWatchDog.Properties.AccessibleName")
        Me.picWatchDog.Properties.Appearance.BackColor = CType(resources.GetObject("picWatchDog.Properties.Appearance.BackColor"), System.Drawing.Color)
        Me.picWatchDog.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("picWatchDog.Properties.Appearance.FontSizeDelta"), Integer)
        Me.picWatchDog.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("picWatchDog.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.picWatchDog.Properties.Appearance.GradientMode = CType(resources.GetObject("picWatchDog.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.picWatchDog.Properties.Appearance.Image = CType(resources.GetObject("picWatchDog.Properties.Appearance.Image"), System.Drawing.Image)
        Me.picWatchDog.Properties.Appearance.Options.UseBackColor = True
        Me.picWatchDog.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picWatchDog.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        '
        'lblStatusBLE
        '
        resources.ApplyResources(Me.lblStatusBLE, "lblStatusBLE")
        Me.lblStatusBLE.Appearance.Font = CType(resources.GetObject("lblStatusBLE.Appearance.Font"), System.Drawing.Font)
        Me.lblStatusBLE.Appearance.FontSizeDelta = CType(resources.GetObject("lblStatusBLE.Appearance.FontSizeDelta"), Integer)
        Me.lblStatusBLE.Appearance.FontStyleDelta = CType(resources.GetObject("lblStatusBLE.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblStatusBLE.Appearance.GradientMode = CType(resources.GetObject("lblStatusBLE.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblStatusBLE.Appearance.Image = CType(resources.GetObject("lblStatusBLE.Appearance.Image"), System.Drawing.Image)
        Me.lblStatusBLE.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblStatusBLE.Name = "lblStatusBLE"
        '
        'btnConnect
        '
        resources.ApplyResources(Me.btnConnect, "btnConnect")
        Me.btnConnect.Appearance.BackColor = CType(resources.GetObject("btnConnect.Appearance.BackColor"), System.Drawing.Color)
        Me.btnConnect.Appearance.BackColor2 = CType(resources.GetObject("btnConnect.Appearance.BackColor2"), System.Drawing.Color)
        Me.btnConnect.Appearance.Font = CType(resources.GetObject("btnConnect.Appearance.Font"), System.Drawing.Font)
        Me.btnConnect.Appearance.FontSizeDelta = CType(resources.GetObject("btnConnect.Appearance.FontSizeDelta"), Integer)
        Me.btnConnect.Appearance.FontStyleDelta = CType(resources.GetObject("btnConnect.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnConnect.Appearance.ForeColor = CType(resources.GetObject("btnConnect.Appearance.ForeColor"), System.Drawing.Color)
        Me.btnConnect.Appearance.GradientMode = CType(resources.GetObject("btnConnect.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnConnect.Appearance.Image = CType(resources.GetObject("btnConnect.Appearance.Image"), System.Drawing.Image)
        Me.btnConnect.Appearance.Options.UseBackColor = True
        Me.btnConnect.Appearance.Options.UseFont = True
        Me.btnConnect.Appearance.Options.UseForeColor = True
        Me.btnConnect.AppearanceDisabled.Font = CType(resources.GetObject("btnConnect.AppearanceDisabled.Font"), System.Drawing.Font)
        Me.btnConnect.AppearanceDisabled.FontSizeDelta = CType(resources.GetObject("btnConnect.AppearanceDisabled.FontSizeDelta"), Integer)
        Me.btnConnect.AppearanceDisabled.FontStyleDelta = CType(resources.GetObject("btnConnect.AppearanceDisabled.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnConnect.AppearanceDisabled.GradientMode = CType(resources.GetObject("btnConnect.AppearanceDisabled.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnConnect.AppearanceDisabled.Image = CType(resources.GetObject("btnConnect.AppearanceDisabled.Image"), System.Drawing.Image)
        Me.btnConnect.AppearanceDisabled.Options.UseFont = True
        Me.btnConnect.Image = Global.GroundMonitoringDevice2.My.Resources.Resources.connect1
        Me.btnConnect.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.btnConnect.LookAndFeel.SkinName = "Blueprint"
        Me.btnConnect.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnConnect.Name = "btnConnect"
        '
        'cmbCOM
        '
        resources.ApplyResources(Me.cmbCOM, "cmbCOM")
        Me.cmbCOM.Name = "cmbCOM"
        Me.cmbCOM.Properties.AccessibleDescription = resources.GetString("cmbCOM.Properties.AccessibleDescription")
        Me.cmbCOM.Properties.AccessibleName = resources.GetString("cmbCOM.Properties.AccessibleName")
        Me.cmbCOM.Properties.Appearance.Font = CType(resources.GetObject("cmbCOM.Properties.Appearance.Font"), System.Drawing.Font)
        Me.cmbCOM.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("cmbCOM.Properties.Appearance.FontSizeDelta"), Integer)
        Me.cmbCOM.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("cmbCOM.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.cmbCOM.Properties.Appearance.GradientMode = CType(resources.GetObject("cmbCOM.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.cmbCOM.Properties.Appearance.Image = CType(resources.GetObject("cmbCOM.Properties.Appearance.Image"), System.Drawing.Image)
        Me.cmbCOM.Properties.Appearance.Options.UseFont = True
        Me.cmbCOM.Properties.AutoHeight = CType(resources.GetObject("cmbCOM.Properties.AutoHeight"), Boolean)
        Me.cmbCOM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cmbCOM.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbCOM.Properties.Items.AddRange(New Object() {resources.GetString("cmbCOM.Properties.Items"), resources.GetString("cmbCOM.Properties.Items1"), resources.GetString("cmbCOM.Properties.Items2"), resources.GetString("cmbCOM.Properties.Items3")})
        Me.cmbCOM.Properties.NullValuePrompt = resources.GetString("cmbCOM.Properties.NullValuePrompt")
        Me.cmbCOM.Properties.NullValuePromptShowForEmptyValue = CType(resources.GetObject("cmbCOM.Properties.NullValuePromptShowForEmptyValue"), Boolean)
        Me.cmbCOM.Properties.Sorted = True
        Me.cmbCOM.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'picRefresh
        '
        resources.ApplyResources(Me.picRefresh, "picRefresh")
        Me.picRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRefresh.EditValue = Global.GroundMonitoringDevice2.My.Resources.Resources.light_R_OFF
        Me.picRefresh.Name = "picRefresh"
        Me.picRefresh.Properties.AccessibleDescription = resources.GetString("picRefresh.Properties.AccessibleDescription")
        Me.picRefresh.Properties.AccessibleName = resources.GetString("picRefresh.Properties.AccessibleName")
        Me.picRefresh.Properties.Appearance.BackColor = CType(resources.GetObject("picRefresh.Properties.Appearance.BackColor"), System.Drawing.Color)
        Me.picRefresh.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("picRefresh.Properties.Appearance.FontSizeDelta"), Integer)
        Me.picRefresh.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("picRefresh.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.picRefresh.Properties.Appearance.GradientMode = CType(resources.GetObject("picRefresh.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.picRefresh.Properties.Appearance.Image = CType(resources.GetObject("picRefresh.Properties.Appearance.Image"), System.Drawing.Image)
        Me.picRefresh.Properties.Appearance.Options.UseBackColor = True
        Me.picRefresh.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picRefresh.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        '
        'cmbLanguage
        '
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Properties.AccessibleDescription = resources.GetString("cmbLanguage.Properties.AccessibleDescription")
        Me.cmbLanguage.Properties.AccessibleName = resources.GetString("cmbLanguage.Properties.AccessibleName")
        Me.cmbLanguage.Properties.Appearance.Font = CType(resources.GetObject("cmbLanguage.Properties.Appearance.Font"), System.Drawing.Font)
        Me.cmbLanguage.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("cmbLanguage.Properties.Appearance.FontSizeDelta"), Integer)
        Me.cmbLanguage.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("cmbLanguage.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.cmbLanguage.Properties.Appearance.GradientMode = CType(resources.GetObject("cmbLanguage.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.cmbLanguage.Properties.Appearance.Image = CType(resources.GetObject("cmbLanguage.Properties.Appearance.Image"), System.Drawing.Image)
        Me.cmbLanguage.Properties.Appearance.Options.UseFont = True
        Me.cmbLanguage.Properties.AutoHeight = CType(resources.GetObject("cmbLanguage.Properties.AutoHeight"), Boolean)
        Me.cmbLanguage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cmbLanguage.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbLanguage.Properties.Items.AddRange(New Object() {resources.GetString("cmbLanguage.Properties.Items"), resources.GetString("cmbLanguage.Properties.Items1"), resources.GetString("cmbLanguage.Properties.Items2"), resources.GetString("cmbLanguage.Properties.Items3")})
        Me.cmbLanguage.Properties.NullValuePrompt = resources.GetString("cmbLanguage.Properties.NullValuePrompt")
        Me.cmbLanguage.Properties.NullValuePromptShowForEmptyValue = CType(resources.GetObject("cmbLanguage.Properties.NullValuePromptShowForEmptyValue"), Boolean)
        Me.cmbLanguage.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Appearance.BackColor = CType(resources.GetObject("btnRefresh.Appearance.BackColor"), System.Drawing.Color)
        Me.btnRefresh.Appearance.BackColor2 = CType(resources.GetObject("btnRefresh.Appearance.BackColor2"), System.Drawing.Color)
        Me.btnRefresh.Appearance.Font = CType(resources.GetObject("btnRefresh.Appearance.Font"), System.Drawing.Font)
        Me.btnRefresh.Appearance.FontSizeDelta = CType(resources.GetObject("btnRefresh.Appearance.FontSizeDelta"), Integer)
        Me.btnRefresh.Appearance.FontStyleDelta = CType(resources.GetObject("btnRefresh.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnRefresh.Appearance.ForeColor = CType(resources.GetObject("btnRefresh.Appearance.ForeColor"), System.Drawing.Color)
        Me.btnRefresh.Appearance.GradientMode = CType(resources.GetObject("btnRefresh.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnRefresh.Appearance.Image = CType(resources.GetObject("btnRefresh.Appearance.Image"), System.Drawing.Image)
        Me.btnRefresh.Appearance.Options.UseBackColor = True
        Me.btnRefresh.Appearance.Options.UseFont = True
        Me.btnRefresh.Appearance.Options.UseForeColor = True
        Me.btnRefresh.Image = Global.GroundMonitoringDevice2.My.Resources.Resources.refresh
        Me.btnRefresh.ImageLocation = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnRefresh.Name = "btnRefresh"
        '
        'picBack
        '
        resources.ApplyResources(Me.picBack, "picBack")
        Me.picBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBack.EditValue = Global.GroundMonitoringDevice2.My.Resources.Resources.back
        Me.picBack.Name = "picBack"
        Me.picBack.Properties.AccessibleDescription = resources.GetString("picBack.Properties.AccessibleDescription")
        Me.picBack.Properties.AccessibleName = resources.GetString("picBack.Properties.AccessibleName")
        Me.picBack.Properties.Appearance.BackColor = CType(resources.GetObject("picBack.Properties.Appearance.BackColor"), System.Drawing.Color)
        Me.picBack.Properties.Appearance.FontSizeDelta = CType(resources.GetObject("picBack.Properties.Appearance.FontSizeDelta"), Integer)
        Me.picBack.Properties.Appearance.FontStyleDelta = CType(resources.GetObject("picBack.Properties.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.picBack.Properties.Appearance.GradientMode = CType(resources.GetObject("picBack.Properties.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.picBack.Properties.Appearance.Image = CType(resources.GetObject("picBack.Properties.Appearance.Image"), System.Drawing.Image)
        Me.picBack.Properties.Appearance.Options.UseBackColor = True
        Me.picBack.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picBack.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picBack.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'btnReload
        '
        resources.ApplyResources(Me.btnReload, "btnReload")
        Me.btnReload.Appearance.BackColor = CType(resources.GetObject("btnReload.Appearance.BackColor"), System.Drawing.Color)
        Me.btnReload.Appearance.BackColor2 = CType(resources.GetObject("btnReload.Appearance.BackColor2"), System.Drawing.Color)
        Me.btnReload.Appearance.Font = CType(resources.GetObject("btnReload.Appearance.Font"), System.Drawing.Font)
        Me.btnReload.Appearance.FontSizeDelta = CType(resources.GetObject("btnReload.Appearance.FontSizeDelta"), Integer)
        Me.btnReload.Appearance.FontStyleDelta = CType(resources.GetObject("btnReload.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnReload.Appearance.ForeColor = CType(resources.GetObject("btnReload.Appearance.ForeColor"), System.Drawing.Color)
        Me.btnReload.Appearance.GradientMode = CType(resources.GetObject("btnReload.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnReload.Appearance.Image = CType(resources.GetObject("btnReload.Appearance.Image"), System.Drawing.Image)
        Me.btnReload.Appearance.Options.UseBackColor = True
        Me.btnReload.Appearance.Options.UseFont = True
        Me.btnReload.Appearance.Options.UseForeColor = True
        Me.btnReload.Appearance.Options.UseTextOptions = True
        Me.btnReload.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btnReload.AppearanceDisabled.FontSizeDelta = CType(resources.GetObject("btnReload.AppearanceDisabled.FontSizeDelta"), Integer)
        Me.btnReload.AppearanceDisabled.FontStyleDelta = CType(resources.GetObject("btnReload.AppearanceDisabled.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnReload.AppearanceDisabled.ForeColor = CType(resources.GetObject("btnReload.AppearanceDisabled.ForeColor"), System.Drawing.Color)
        Me.btnReload.AppearanceDisabled.GradientMode = CType(resources.GetObject("btnReload.AppearanceDisabled.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnReload.AppearanceDisabled.Image = CType(resources.GetObject("btnReload.AppearanceDisabled.Image"), System.Drawing.Image)
        Me.btnReload.AppearanceDisabled.Options.UseForeColor = True
        Me.btnReload.Image = Global.GroundMonitoringDevice2.My.Resources.Resources.reload
        Me.btnReload.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.btnReload.LookAndFeel.SkinName = "Blueprint"
        Me.btnReload.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnReload.Name = "btnReload"
        '
        'btnEditSN
        '
        resources.ApplyResources(Me.btnEditSN, "btnEditSN")
        Me.btnEditSN.Appearance.BackColor = CType(resources.GetObject("btnEditSN.Appearance.BackColor"), System.Drawing.Color)
        Me.btnEditSN.Appearance.BackColor2 = CType(resources.GetObject("btnEditSN.Appearance.BackColor2"), System.Drawing.Color)
        Me.btnEditSN.Appearance.Font = CType(resources.GetObject("btnEditSN.Appearance.Font"), System.Drawing.Font)
        Me.btnEditSN.Appearance.FontSizeDelta = CType(resources.GetObject("btnEditSN.Appearance.FontSizeDelta"), Integer)
        Me.btnEditSN.Appearance.FontStyleDelta = CType(resources.GetObject("btnEditSN.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnEditSN.Appearance.ForeColor = CType(resources.GetObject("btnEditSN.Appearance.ForeColor"), System.Drawing.Color)
        Me.btnEditSN.Appearance.GradientMode = CType(resources.GetObject("btnEditSN.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnEditSN.Appearance.Image = CType(resources.GetObject("btnEditSN.Appearance.Image"), System.Drawing.Image)
        Me.btnEditSN.Appearance.Options.UseBackColor = True
        Me.btnEditSN.Appearance.Options.UseFont = True
        Me.btnEditSN.Appearance.Options.UseForeColor = True
        Me.btnEditSN.Appearance.Options.UseTextOptions = True
        Me.btnEditSN.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btnEditSN.AppearanceDisabled.FontSizeDelta = CType(resources.GetObject("btnEditSN.AppearanceDisabled.FontSizeDelta"), Integer)
        Me.btnEditSN.AppearanceDisabled.FontStyleDelta = CType(resources.GetObject("btnEditSN.AppearanceDisabled.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnEditSN.AppearanceDisabled.ForeColor = CType(resources.GetObject("btnEditSN.AppearanceDisabled.ForeColor"), System.Drawing.Color)
        Me.btnEditSN.AppearanceDisabled.GradientMode = CType(resources.GetObject("btnEditSN.AppearanceDisabled.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnEditSN.AppearanceDisabled.Image = CType(resources.GetObject("btnEditSN.AppearanceDisabled.Image"), System.Drawing.Image)
        Me.btnEditSN.AppearanceDisabled.Options.UseForeColor = True
        Me.btnEditSN.Image = Global.GroundMonitoringDevice2.My.Resources.Resources.settings
        Me.btnEditSN.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.btnEditSN.LookAndFeel.SkinName = "Blueprint"
        Me.btnEditSN.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnEditSN.Name = "btnEditSN"
        '
        'gcFunctions
        '
        resources.ApplyResources(Me.gcFunctions, "gcFunctions")
        Me.gcFunctions.Controls.Add(Me.btnServiceMode)
        Me.gcFunctions.Controls.Add(Me.btnEditSN)
        Me.gcFunctions.Controls.Add(Me.btnReload)
        Me.gcFunctions.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcFunctions.Name = "gcFunctions"
        Me.gcFunctions.ShowCaption = False
        '
        'btnServiceMode
        '
        resources.ApplyResources(Me.btnServiceMode, "btnServiceMode")
        Me.btnServiceMode.Appearance.BackColor = CType(resources.GetObject("btnServiceMode.Appearance.BackColor"), System.Drawing.Color)
        Me.btnServiceMode.Appearance.BackColor2 = CType(resources.GetObject("btnServiceMode.Appearance.BackColor2"), System.Drawing.Color)
        Me.btnServiceMode.Appearance.Font = CType(resources.GetObject("btnServiceMode.Appearance.Font"), System.Drawing.Font)
        Me.btnServiceMode.Appearance.FontSizeDelta = CType(resources.GetObject("btnServiceMode.Appearance.FontSizeDelta"), Integer)
        Me.btnServiceMode.Appearance.FontStyleDelta = CType(resources.GetObject("btnServiceMode.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnServiceMode.Appearance.ForeColor = CType(resources.GetObject("btnServiceMode.Appearance.ForeColor"), System.Drawing.Color)
        Me.btnServiceMode.Appearance.GradientMode = CType(resources.GetObject("btnServiceMode.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnServiceMode.Appearance.Image = CType(resources.GetObject("btnServiceMode.Appearance.Image"), System.Drawing.Image)
        Me.btnServiceMode.Appearance.Options.UseBackColor = True
        Me.btnServiceMode.Appearance.Options.UseFont = True
        Me.btnServiceMode.Appearance.Options.UseForeColor = True
        Me.btnServiceMode.Appearance.Options.UseTextOptions = True
        Me.btnServiceMode.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btnServiceMode.AppearanceDisabled.FontSizeDelta = CType(resources.GetObject("btnServiceMode.AppearanceDisabled.FontSizeDelta"), Integer)
        Me.btnServiceMode.AppearanceDisabled.FontStyleDelta = CType(resources.GetObject("btnServiceMode.AppearanceDisabled.FontStyleDelta"), System.Drawing.FontStyle)
        Me.btnServiceMode.AppearanceDisabled.ForeColor = CType(resources.GetObject("btnServiceMode.AppearanceDisabled.ForeColor"), System.Drawing.Color)
        Me.btnServiceMode.AppearanceDisabled.GradientMode = CType(resources.GetObject("btnServiceMode.AppearanceDisabled.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.btnServiceMode.AppearanceDisabled.Image = CType(resources.GetObject("btnServiceMode.AppearanceDisabled.Image"), System.Drawing.Image)
        Me.btnServiceMode.AppearanceDisabled.Options.UseForeColor = True
        Me.btnServiceMode.Image = Global.GroundMonitoringDevice2.My.Resources.Resources.settings
        Me.btnServiceMode.ImageLocation = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.btnServiceMode.LookAndFeel.SkinName = "Blueprint"
        Me.btnServiceMode.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnServiceMode.Name = "btnServiceMode"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Appearance.Font = CType(resources.GetObject("lblVersion.Appearance.Font"), System.Drawing.Font)
        Me.lblVersion.Appearance.FontSizeDelta = CType(resources.GetObject("lblVersion.Appearance.FontSizeDelta"), Integer)
        Me.lblVersion.Appearance.FontStyleDelta = CType(resources.GetObject("lblVersion.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblVersion.Appearance.GradientMode = CType(resources.GetObject("lblVersion.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblVersion.Appearance.Image = CType(resources.GetObject("lblVersion.Appearance.Image"), System.Drawing.Image)
        Me.lblVersion.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblVersion.Name = "lblVersion"
        '
        'gcServiceMode
        '
        resources.ApplyResources(Me.gcServiceMode, "gcServiceMode")
        Me.gcServiceMode.Controls.Add(Me.chcBB)
        Me.gcServiceMode.Controls.Add(Me.chcTC)
        Me.gcServiceMode.Controls.Add(Me.chcClamp2)
        Me.gcServiceMode.Controls.Add(Me.chcClamp1)
        Me.gcServiceMode.Controls.Add(Me.chcRelay2)
        Me.gcServiceMode.Controls.Add(Me.chcFlashing2)
        Me.gcServiceMode.Controls.Add(Me.chcRelay1)
        Me.gcServiceMode.Controls.Add(Me.chcFlashing1)
        Me.gcServiceMode.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcServiceMode.Name = "gcServiceMode"
        Me.gcServiceMode.ShowCaption = False
        '
        'chcBB
        '
        resources.ApplyResources(Me.chcBB, "chcBB")
        Me.chcBB.Name = "chcBB"
        Me.chcBB.UseVisualStyleBackColor = True
        '
        'chcTC
        '
        resources.ApplyResources(Me.chcTC, "chcTC")
        Me.chcTC.Name = "chcTC"
        Me.chcTC.UseVisualStyleBackColor = True
        '
        'chcClamp2
        '
        resources.ApplyResources(Me.chcClamp2, "chcClamp2")
        Me.chcClamp2.Name = "chcClamp2"
        Me.chcClamp2.UseVisualStyleBackColor = True
        '
        'chcClamp1
        '
        resources.ApplyResources(Me.chcClamp1, "chcClamp1")
        Me.chcClamp1.Name = "chcClamp1"
        Me.chcClamp1.UseVisualStyleBackColor = True
        '
        'chcRelay2
        '
        resources.ApplyResources(Me.chcRelay2, "chcRelay2")
        Me.chcRelay2.Name = "chcRelay2"
        Me.chcRelay2.UseVisualStyleBackColor = True
        '
        'chcFlashing2
        '
        resources.ApplyResources(Me.chcFlashing2, "chcFlashing2")
        Me.chcFlashing2.Name = "chcFlashing2"
        Me.chcFlashing2.UseVisualStyleBackColor = True
        '
        'chcRelay1
        '
        resources.ApplyResources(Me.chcRelay1, "chcRelay1")
        Me.chcRelay1.Name = "chcRelay1"
        Me.chcRelay1.UseVisualStyleBackColor = True
        '
        'chcFlashing1
        '
        resources.ApplyResources(Me.chcFlashing1, "chcFlashing1")
        Me.chcFlashing1.Name = "chcFlashing1"
        Me.chcFlashing1.UseVisualStyleBackColor = True
        '
        'lblDebug
        '
        resources.ApplyResources(Me.lblDebug, "lblDebug")
        Me.lblDebug.Appearance.Font = CType(resources.GetObject("lblDebug.Appearance.Font"), System.Drawing.Font)
        Me.lblDebug.Appearance.FontSizeDelta = CType(resources.GetObject("lblDebug.Appearance.FontSizeDelta"), Integer)
        Me.lblDebug.Appearance.FontStyleDelta = CType(resources.GetObject("lblDebug.Appearance.FontStyleDelta"), System.Drawing.FontStyle)
        Me.lblDebug.Appearance.GradientMode = CType(resources.GetObject("lblDebug.Appearance.GradientMode"), System.Drawing.Drawing2D.LinearGradientMode)
        Me.lblDebug.Appearance.Image = CType(resources.GetObject("lblDebug.Appearance.Image"), System.Drawing.Image)
        Me.lblDebug.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblDebug.Name = "lblDebug"
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.mmStatus)
        Me.Controls.Add(Me.lblDebug)
        Me.Controls.Add(Me.gcServiceMode)
        Me.Controls.Add(Me.lblFW)
        Me.Controls.Add(Me.gcFunctions)
        Me.Controls.Add(Me.lblSN)
        Me.Controls.Add(Me.gcDevice)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblBigBag)
        Me.Controls.Add(Me.pcBigBag)
        Me.Controls.Add(Me.lblClamp2)
        Me.Controls.Add(Me.lblClamp1)
        Me.Controls.Add(Me.pcClamp2)
        Me.Controls.Add(Me.pcClamp1)
        Me.Controls.Add(Me.picBack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.LookAndFeel.SkinName = "Visual Studio 2013 Dark"
        Me.Name = "MainForm"
        CType(Me.pcClamp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcClamp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mmStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcBigBag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDevice.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.tgBT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBLE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWatchDog.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCOM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbLanguage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFunctions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFunctions.ResumeLayout(False)
        CType(Me.gcServiceMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcServiceMode.ResumeLayout(False)
        Me.gcServiceMode.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pcClamp1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pcClamp2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents mmStatus As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lblClamp1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblClamp2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBigBag As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pcBigBag As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblSN As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcDevice As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblBLE As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblClassic As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tgBT As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents lblWD As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picBLE As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picWatchDog As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblStatusBLE As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnConnect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbCOM As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbLanguage As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents picBack As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents btnReload As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcFunctions As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnServiceMode As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chcTC As System.Windows.Forms.CheckBox
    Friend WithEvents chcRelay2 As System.Windows.Forms.CheckBox
    Friend WithEvents chcFlashing2 As System.Windows.Forms.CheckBox
    Friend WithEvents chcRelay1 As System.Windows.Forms.CheckBox
    Friend WithEvents chcFlashing1 As System.Windows.Forms.CheckBox
End Class
