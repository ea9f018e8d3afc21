Imports System.ComponentModel

''' <summary>
''' The settings of My.Settings that the Options dialog's grid shows: those the program reads and
''' a user is meant to set. The user tools, screen codes and constants have pages of their own.
''' </summary>
Public Class CConfigSettings
    Inherits CustomTypeDescriptor

    Private Shared ReadOnly s_szNames() As String = {"cfgFontName", "cfgFontColour", "cfgMemFontName", "cfgMemFontColour",
        "cfgTabStop", "cfgBuffSize", "cfgMaxOnStart", "cfgPBasicActive", "cfgAutoIndent", "cfgSmartComment",
        "cfgShowAssyTooltip", "cfgClearStatus", "cfgConfirmLoad", "cfgLibPath", "cfgEmuPath", "cfgEmuParams",
        "cfgTempDir", "cfgAutoPrg", "cfgLaunchDelay", "cfgKillEmu", "cfgD64TempFile", "cfgAddSpace", "cfgUCImport",
        "cfgQuotesUCase", "cfgCommentUCase", "cfgCodeBase", "cfgGenBASICOutput", "cfgSaveBASICRam", "cfgParamMethod",
        "cfgUseVarBlockVar", "cfgVarBlockVar"}

    ''' <summary>Describes My.Settings, whose properties the grid reads and writes.</summary>
    Public Sub New()
        MyBase.New(TypeDescriptor.GetProvider(My.Settings).GetTypeDescriptor(My.Settings))
    End Sub

    Public Overrides Function GetProperties() As PropertyDescriptorCollection
        Return GetProperties(Nothing)
    End Function

    Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
        Return New PropertyDescriptorCollection(MyBase.GetProperties(attributes).Cast(Of PropertyDescriptor)().Where(Function(o) s_szNames.Contains(o.Name)).ToArray())
    End Function

End Class
