' STAND-IN for the commercial DevExpress control library, which cannot be had here. Built on the
' Windows Forms controls, with only the members that GroundMonitoringDevice2 uses. What changes what
' is seen works (Text, Image/EditValue, Value, Min/MaxValue, Items, IsOn, PasswordChar,
' ForeColor/BackColor/Font, ToolTip, ShowCaption); purely cosmetic members are only kept.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.Utils
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Class TextOptions
        Public HAlignment As HorzAlignment
        Public WordWrap As WordWrap
    End Class

    Public Class AppearanceOptions
        Public UseFont As Boolean
        Public UseBackColor As Boolean
        Public UseForeColor As Boolean
        Public UseTextOptions As Boolean
    End Class

    ''' <summary>Font, ForeColor and BackColor go to the owner control (when there is one); the rest is kept.</summary>
    Public Class AppearanceObject
        Private ReadOnly Owner As Control
        Public FontSizeDelta As Integer
        Public FontStyleDelta As FontStyle
        Public GradientMode As LinearGradientMode
        Public Image As Image
        Public BackColor2 As Color
        Public ReadOnly TextOptions As New TextOptions
        Public ReadOnly Options As New AppearanceOptions

        Public Sub New(ByVal owner As Control)
            Me.Owner = owner
        End Sub

        Public Property Font As Font
            Get
                Return Owner?.Font
            End Get
            Set(value As Font)
                If value IsNot Nothing AndAlso Owner IsNot Nothing Then Owner.Font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return If(Owner Is Nothing, Color.Empty, Owner.ForeColor)
            End Get
            Set(value As Color)
                If Not value.IsEmpty AndAlso Owner IsNot Nothing Then Owner.ForeColor = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return If(Owner Is Nothing, Color.Empty, Owner.BackColor)
            End Get
            Set(value As Color)
                If Not value.IsEmpty AndAlso Owner IsNot Nothing Then Owner.BackColor = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        Public SkinName As String
        Public UseDefaultLookAndFeel As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum AutoCompleteType
        [Default]
    End Enum

    Public Enum MaskType
        None
    End Enum

    Public Class MaskProperties
        Public AutoComplete As AutoCompleteType
        Public BeepOnError As Boolean
        Public EditMask As String
        Public IgnoreMaskBlank As Boolean
        Public MaskType As MaskType
        Public PlaceHolder As Char
        Public SaveLiteral As Boolean
        Public ShowPlaceHolders As Boolean
        Public UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Flat
    End Enum

    Public Enum ButtonPredefines
        Combo
        Spin
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
    End Enum

    Public Enum PictureSizeMode
        Clip
        Squeeze
    End Enum

    Public Enum TextEditStyles
        Standard
        HideTextEditor
    End Enum

    Public Class EditorButton
        Public Kind As ButtonPredefines

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>The Properties of every editor; each setting reaches the Windows Forms control beneath.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize

        Private ReadOnly Owner As Control
        Public ReadOnly Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Buttons As New List(Of EditorButton)
        Public ReadOnly Mask As New Global.DevExpress.XtraEditors.Mask.MaskProperties
        Public AccessibleDescription As String
        Public AccessibleName As String
        Public AutoHeight As Boolean
        Public NullValuePrompt As String
        Public NullValuePromptShowForEmptyValue As Boolean
        Public ShowCameraMenuItem As CameraMenuItemVisibility
        Public IsFloatValue As Boolean
        Private FOnText As String = "On"
        Private FOffText As String = "Off"

        Public Sub New(ByVal owner As Control)
            Me.Owner = owner
            Appearance = New DevExpress.Utils.AppearanceObject(owner)
        End Sub

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return CType(Owner, ComboBox).Items
            End Get
        End Property

        Public WriteOnly Property Sorted As Boolean
            Set(value As Boolean)
                CType(Owner, ComboBox).Sorted = value
            End Set
        End Property

        Public WriteOnly Property TextEditStyle As TextEditStyles
            Set(value As TextEditStyles)
                CType(Owner, ComboBox).DropDownStyle = If(value = TextEditStyles.HideTextEditor, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public WriteOnly Property PasswordChar As Char
            Set(value As Char)
                CType(Owner, TextBox).PasswordChar = value
            End Set
        End Property

        Public Property MinValue As Decimal
            Get
                Return CType(Owner, NumericUpDown).Minimum
            End Get
            Set(value As Decimal)
                CType(Owner, NumericUpDown).Minimum = value
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return CType(Owner, NumericUpDown).Maximum
            End Get
            Set(value As Decimal)
                CType(Owner, NumericUpDown).Maximum = value
            End Set
        End Property

        Public WriteOnly Property BorderStyle As BorderStyles
            Set(value As BorderStyles)
                CType(Owner, PictureBox).BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public WriteOnly Property SizeMode As PictureSizeMode
            Set(value As PictureSizeMode)
                CType(Owner, PictureBox).SizeMode = If(value = PictureSizeMode.Squeeze, PictureBoxSizeMode.Zoom, PictureBoxSizeMode.Normal)
            End Set
        End Property

        Public Property OnText As String
            Get
                Return FOnText
            End Get
            Set(value As String)
                FOnText = value
                CType(Owner, ToggleSwitch).ShowState()
            End Set
        End Property

        Public Property OffText As String
            Get
                Return FOffText
            End Get
            Set(value As String)
                FOffText = value
                CType(Owner, ToggleSwitch).ShowState()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum ImageLocation
        [Default]
        TopCenter
        MiddleCenter
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject(Me)
        Public ReadOnly LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class XtraUserControl
        Inherits UserControl
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject(Me)
        Private FAutoSizeMode As LabelAutoSizeMode

        ''' <summary>Vertical: the height follows the wrapped text.</summary>
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return FAutoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                FAutoSizeMode = value
                OnTextChanged(EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If FAutoSizeMode = LabelAutoSizeMode.Vertical Then
                Height = TextRenderer.MeasureText(Text, Font, New Size(Width, 0), TextFormatFlags.WordBreak).Height
            End If
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject(Me)
        ''' <summary>
        ''' Built with no owner, so any font or colour set here is dropped, whereas DevExpress
        ''' applies AppearanceDisabled to the button while it is disabled.
        ''' </summary>
        Public ReadOnly AppearanceDisabled As New DevExpress.Utils.AppearanceObject(Nothing)
        Public ReadOnly LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ImageLocation As ImageLocation
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject(Me)
        Public ReadOnly LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows WriteOnly Property BorderStyle As BorderStyles
            Set(value As BorderStyles)
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel whose Text is drawn as its caption while ShowCaption is True.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Private FShowCaption As Boolean = True

        Public Property ShowCaption As Boolean
            Get
                Return FShowCaption
            End Get
            Set(value As Boolean)
                FShowCaption = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If FShowCaption Then TextRenderer.DrawText(e.Graphics, Text, Font, New Point(4, 2), ForeColor)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Properties As New Repository.RepositoryItem(Me)

        ''' <summary>
        ''' Stores the value as text, so reading it back gives a String (5 comes back as "5",
        ''' Nothing as ""), whereas DevExpress's EditValue keeps the object that was set.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString)
            End Set
        End Property
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        End Sub
    End Class

    Public Class SpinEdit
        Inherits NumericUpDown
        Private Shared ReadOnly Tips As New ToolTip
        Public ReadOnly Properties As New Repository.RepositoryItem(Me)

        ''' <summary>A value from code is held within MinValue..MaxValue.</summary>
        Public Shadows Property Value As Decimal
            Get
                Return MyBase.Value
            End Get
            Set(value As Decimal)
                ' Clamps to Minimum..Maximum, which start at NumericUpDown's 0 and 100, so 150
                ' becomes 100, and with both limits set to 0 every value becomes 0; DevExpress's
                ' SpinEdit treats MinValue and MaxValue both 0 as no limit at all.
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, value))
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return Tips.GetToolTip(Me)
            End Get
            Set(value As String)
                Tips.SetToolTip(Me, value)
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Public ReadOnly Properties As New Repository.RepositoryItem(Me)

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                ' Anything that is not an Image, a byte array included, clears the picture here,
                ' whereas DevExpress's PictureEdit also accepts image bytes as its EditValue.
                Image = TryCast(value, Image)
            End Set
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Public ReadOnly Properties As New Repository.RepositoryItem(Me)
    End Class

    ''' <summary>A check box drawn as a button that shows OnText or OffText.</summary>
    Public Class ToggleSwitch
        Inherits CheckBox
        Public ReadOnly Properties As New Repository.RepositoryItem(Me)
        Public Event Toggled As EventHandler

        ''' <summary>
        ''' Text stays empty until IsOn changes or OnText or OffText is set, whereas DevExpress's
        ''' ToggleSwitch shows OffText from the start.
        ''' </summary>
        Public Sub New()
            Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Friend Sub ShowState()
            Text = If(Checked, Properties.OnText, Properties.OffText)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            ShowState()
            RaiseEvent Toggled(Me, e)
        End Sub
    End Class
End Namespace
