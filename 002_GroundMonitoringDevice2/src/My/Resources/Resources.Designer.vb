Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  Trieda prostriedku so silne napísaným názvom atď. na vyhľadávanie lokalizovaných reťazcov
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Vráti server Resource Manager používaný touto triedou.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("GroundMonitoringDevice2.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Prepíše vlastnosť CurrentUICulture aktuálneho vlákna pre všetky
        '''  vyhľadania zdrojov pomocou tejto silne napísanej triedy prostriedku.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property _8485icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_8485icon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property back_GALSALIN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("back_GALSALIN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BigBagConnected() As String
            Get
                Return ResourceManager.GetString("BigBagConnected", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BigBagDisconnected() As String
            Get
                Return ResourceManager.GetString("BigBagDisconnected", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BT_CON() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BT_CON", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BT_DIS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BT_DIS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BT_ING() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BT_ING", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BT_OFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BT_OFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property btnPodklad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnPodklad", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Close() As String
            Get
                Return ResourceManager.GetString("Close", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Connect() As String
            Get
                Return ResourceManager.GetString("Connect", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property connect1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("connect1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Connected() As String
            Get
                Return ResourceManager.GetString("Connected", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Connecting() As String
            Get
                Return ResourceManager.GetString("Connecting", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Disconnect() As String
            Get
                Return ResourceManager.GetString("Disconnect", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrorLimits() As String
            Get
                Return ResourceManager.GetString("ErrorLimits", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FailedToConnect() As String
            Get
                Return ResourceManager.GetString("FailedToConnect", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Grounded() As String
            Get
                Return ResourceManager.GetString("Grounded", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icona1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icona1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property light_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("light_green", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property light_grey() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("light_grey", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property light_R_ERR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("light_R_ERR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property light_R_OFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("light_R_OFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property light_R_ON() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("light_R_ON", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property light_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("light_red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property LoadingData() As String
            Get
                Return ResourceManager.GetString("LoadingData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property LoadingPorts() As String
            Get
                Return ResourceManager.GetString("LoadingPorts", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Login() As String
            Get
                Return ResourceManager.GetString("Login", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property LowerLimit() As String
            Get
                Return ResourceManager.GetString("LowerLimit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NotGrounded() As String
            Get
                Return ResourceManager.GetString("NotGrounded", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property password() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("password", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PasswordCorrect() As String
            Get
                Return ResourceManager.GetString("PasswordCorrect", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PasswordWrong() As String
            Get
                Return ResourceManager.GetString("PasswordWrong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PIN6() As String
            Get
                Return ResourceManager.GetString("PIN6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PINInsert() As String
            Get
                Return ResourceManager.GetString("PINInsert", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PINNewOrWrong() As String
            Get
                Return ResourceManager.GetString("PINNewOrWrong", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PINOK() As String
            Get
                Return ResourceManager.GetString("PINOK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PINrepeat() As String
            Get
                Return ResourceManager.GetString("PINrepeat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PINSaved() As String
            Get
                Return ResourceManager.GetString("PINSaved", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PINWL() As String
            Get
                Return ResourceManager.GetString("PINWL", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Port() As String
            Get
                Return ResourceManager.GetString("Port", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Preparing() As String
            Get
                Return ResourceManager.GetString("Preparing", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("refresh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property reload() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reload", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property settings() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("settings", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TankEarthed() As String
            Get
                Return ResourceManager.GetString("TankEarthed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TankerConnected() As String
            Get
                Return ResourceManager.GetString("TankerConnected", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property topback() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("topback", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UpperLimit() As String
            Get
                Return ResourceManager.GetString("UpperLimit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Version() As String
            Get
                Return ResourceManager.GetString("Version", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Wait() As String
            Get
                Return ResourceManager.GetString("Wait", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Vyhľadá lokalizovaný prostriedok typu System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property write() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("write", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WriteOk() As String
            Get
                Return ResourceManager.GetString("WriteOk", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WriteStatus() As String
            Get
                Return ResourceManager.GetString("WriteStatus", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
