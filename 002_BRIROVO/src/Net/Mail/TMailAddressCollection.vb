' Adds a case-insensitive membership test to the mail address collection by comparing lowercased
' address strings, and keeps one shared settings instance.
Namespace Net.Mail
Public Class TMailAddressCollection : Inherits System.Net.Mail.MailAddressCollection
    Public Shadows Function Contains(ByVal ma As System.Net.Mail.MailAddress) As Boolean
        On Error Resume Next
        Dim ret As Boolean = False

        For Each m As System.Net.Mail.MailAddress In Me
            If m.Address.ToLower() = ma.Address.ToLower() Then
                ret = True
                Exit For
            End If
        Next

        Return ret
    End Function
End Class
End Namespace

Namespace My
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.3.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' Created once and wrapped by Synchronized, so all callers of Default share one thread-safe
    ''' instance.
    ''' </summary>
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            Return defaultInstance
        End Get
    End Property
End Class
End Namespace
