Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Start of ADpro: the application framework opens the main window Hauptform; the program ends
    ''' when it closes.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ADpro.My.Forms.Hauptform
        End Sub
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ADpro.MySettings
            Get
                Return Global.ADpro.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    ''' <summary>
    ''' The program's images: the exclamation mark of the "connection discontinued" messages.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property AusrufezeichenKlein() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Icon(Global.System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("ADpro.AUSRUFEZEICHEN.ICO")).ToBitmap
            End Get
        End Property
    End Module
End Namespace
