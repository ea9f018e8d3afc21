Option Strict On
Option Explicit On

Namespace My

    ''' <summary>The program's user settings (My.Settings).</summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Saves the settings. Mono's provider writes a setting that was never set as an empty value,
        ''' so each one is set to itself first.
        ''' </summary>
        Public Overrides Sub Save()
            For Each oProperty As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(oProperty.Name) = Me(oProperty.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property cfbGenData() As Boolean
            Get
                Return CType(Me("cfbGenData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfbGenData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property cfgAddSpace() As Boolean
            Get
                Return CType(Me("cfgAddSpace"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgAddSpace") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("C64 Program Generator")> _
        Public Property cfgAppName() As String
            Get
                Return CType(Me("cfgAppName"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgAppName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgAutoIndent() As Boolean
            Get
                Return CType(Me("cfgAutoIndent"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgAutoIndent") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("auto.prg")> _
        Public Property cfgAutoPrg() As String
            Get
                Return CType(Me("cfgAutoPrg"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgAutoPrg") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("64")> _
        Public Property cfgBuffSize() As Integer
            Get
                Return CType(Me("cfgBuffSize"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgBuffSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgCapsLockNagged() As Boolean
            Get
                Return CType(Me("cfgCapsLockNagged"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgCapsLockNagged") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property cfgClearStatus() As Boolean
            Get
                Return CType(Me("cfgClearStatus"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgClearStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2048")> _
        Public Property cfgCodeBase() As Integer
            Get
                Return CType(Me("cfgCodeBase"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgCodeBase") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgCodeFormatRight() As Boolean
            Get
                Return CType(Me("cfgCodeFormatRight"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgCodeFormatRight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgCommentUCase() As Boolean
            Get
                Return CType(Me("cfgCommentUCase"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgCommentUCase") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property cfgConfirmLoad() As Boolean
            Get
                Return CType(Me("cfgConfirmLoad"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgConfirmLoad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & vbCrLf & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf & "</ArrayOfString>")> _
        Public Property cfgCstNames() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("cfgCstNames"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("cfgCstNames") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & vbCrLf & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf & "</ArrayOfString>")> _
        Public Property cfgCstValues() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("cfgCstValues"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("cfgCstValues") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("d64temp.prg")> _
        Public Property cfgD64TempFile() As String
            Get
                Return CType(Me("cfgD64TempFile"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgD64TempFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute(".")> _
        Public Property cfgDATAOFFChar() As String
            Get
                Return CType(Me("cfgDATAOFFChar"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgDATAOFFChar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("*")> _
        Public Property cfgDATAONChar() As String
            Get
                Return CType(Me("cfgDATAONChar"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgDATAONChar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("8")> _
        Public Property cfgDATAValsPerLine() As Integer
            Get
                Return CType(Me("cfgDATAValsPerLine"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgDATAValsPerLine") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("%prg")> _
        Public Property cfgEmuParams() As String
            Get
                Return CType(Me("cfgEmuParams"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgEmuParams") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<Enter Emulator and Path>")> _
        Public Property cfgEmuPath() As String
            Get
                Return CType(Me("cfgEmuPath"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgEmuPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & vbCrLf & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf & "</ArrayOfString>")> _
        Public Property cfgExes() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("cfgExes"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("cfgExes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property cfgFontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("cfgFontColour"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("cfgFontColour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Courier New, 9.75pt")> _
        Public Property cfgFontName() As Global.System.Drawing.Font
            Get
                Return CType(Me("cfgFontName"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("cfgFontName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property cfgGenBASICOutput() As Boolean
            Get
                Return CType(Me("cfgGenBASICOutput"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgGenBASICOutput") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property cfgGenIncludeAll() As Boolean
            Get
                Return CType(Me("cfgGenIncludeAll"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgGenIncludeAll") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgKillEmu() As Boolean
            Get
                Return CType(Me("cfgKillEmu"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgKillEmu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property cfgLaunchDelay() As Integer
            Get
                Return CType(Me("cfgLaunchDelay"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgLaunchDelay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("not set")> _
        Public Property cfgLibPath() As String
            Get
                Return CType(Me("cfgLibPath"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgLibPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property cfgLineInc() As Integer
            Get
                Return CType(Me("cfgLineInc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgLineInc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")> _
        Public Property cfgLineNumber() As Integer
            Get
                Return CType(Me("cfgLineNumber"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgLineNumber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("700")> _
        Public Property cfgMainFormHeight() As Integer
            Get
                Return CType(Me("cfgMainFormHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgMainFormHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")> _
        Public Property cfgMainFormWidth() As Integer
            Get
                Return CType(Me("cfgMainFormWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgMainFormWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property cfgMainFormX() As Integer
            Get
                Return CType(Me("cfgMainFormX"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgMainFormX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property cfgMainFormY() As Integer
            Get
                Return CType(Me("cfgMainFormY"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgMainFormY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgMaxOnStart() As Boolean
            Get
                Return CType(Me("cfgMaxOnStart"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgMaxOnStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property cfgMemFontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("cfgMemFontColour"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("cfgMemFontColour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Courier New, 9.75pt")> _
        Public Property cfgMemFontName() As Global.System.Drawing.Font
            Get
                Return CType(Me("cfgMemFontName"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("cfgMemFontName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgPBasicActive() As Boolean
            Get
                Return CType(Me("cfgPBasicActive"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgPBasicActive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property cfgParamMethod() As Integer
            Get
                Return CType(Me("cfgParamMethod"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgParamMethod") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & vbCrLf & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf & "</ArrayOfString>")> _
        Public Property cfgParams() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("cfgParams"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("cfgParams") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgQuotesUCase() As Boolean
            Get
                Return CType(Me("cfgQuotesUCase"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgQuotesUCase") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgSaveBASICRam() As Boolean
            Get
                Return CType(Me("cfgSaveBASICRam"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgSaveBASICRam") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & vbCrLf & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf & "  <string>{down}</string>" & vbCrLf & "  <string>{rvson}</string>" & vbCrLf & "  <string>{home}</string>" & vbCrLf & "  <string>{red}</string>" & vbCrLf & "  <string>{right}</string>" & vbCrLf & "  <string>{green}</string>" & vbCrLf & "  <string>{blue}</string>" & vbCrLf & "  <string>{space}</string>" & vbCrLf & "  <string>{white}</string>" & vbCrLf & "  <string>{orange}</string>" & vbCrLf & "  <string>{F1}</string>" & vbCrLf & "  <string>{F3}</string>" & vbCrLf & "  <string>{F5}</string>" & vbCrLf & "  <string>{F7}</string>" & vbCrLf & "  <string>{F2}</string>" & vbCrLf & "  <string>{F4}</string>" & vbCrLf & "  <string>{F6}</string>" & vbCrLf & "  <string>{F8}</string>" & vbCrLf & "  <string>{black}</string>" & vbCrLf & "  <string>{up}</string>" & vbCrLf & "  <string>{rvsoff}</string>" & vbCrLf & "  <string>{clear}</string>" & vbCrLf & "  <string>{inst}</string>" & vbCrLf & "  <string>{brown}</string>" & vbCrLf & "  <string>{ltred}</string>" & vbCrLf & "  <string>{grey1}</string>" & vbCrLf & "  <string>{grey2}</string>" & vbCrLf & "  <string>{ltgreen}</string>" & vbCrLf & "  <string>{ltblue}</string>" & vbCrLf & "  <string>{grey3}</string>" & vbCrLf & "  <string>{purple}</string>" & vbCrLf & "  <string>{left}</string>" & vbCrLf & "  <string>{yellow}</string>" & vbCrLf & "  <string>{cyan}</string>" & vbCrLf & "  <string>{lcase}</string>" & vbCrLf & "  <string>{ucase}</string>" & vbCrLf & "</ArrayOfString>")> _
        Public Property cfgScreenCodeStrings() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("cfgScreenCodeStrings"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("cfgScreenCodeStrings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgShowAssyTooltip() As Boolean
            Get
                Return CType(Me("cfgShowAssyTooltip"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgShowAssyTooltip") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgSmartComment() As Boolean
            Get
                Return CType(Me("cfgSmartComment"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgSmartComment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("8")> _
        Public Property cfgTabStop() As Integer
            Get
                Return CType(Me("cfgTabStop"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cfgTabStop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<Enter Temp Directory Name>")> _
        Public Property cfgTempDir() As String
            Get
                Return CType(Me("cfgTempDir"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgTempDir") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & vbCrLf & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & vbCrLf & "</ArrayOfString>")> _
        Public Property cfgTools() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("cfgTools"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("cfgTools") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property cfgUCImport() As Boolean
            Get
                Return CType(Me("cfgUCImport"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgUCImport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property cfgUseVarBlockVar() As Boolean
            Get
                Return CType(Me("cfgUseVarBlockVar"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("cfgUseVarBlockVar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("VB")> _
        Public Property cfgVarBlockVar() As String
            Get
                Return CType(Me("cfgVarBlockVar"), String)
            End Get
            Set(ByVal value As String)
                Me("cfgVarBlockVar") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.C64PrgGen.My.MySettings
            Get
                Return Global.C64PrgGen.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
