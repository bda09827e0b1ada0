' Reads localized text and application settings from two SQLite stores supplied at construction.
' Every query places its values in SQL literals, with single quotes doubled.
Imports BRIROVO.Db

Namespace Utility
Public Class OV
    Private _ssApp As SQLiteService
    Private _ssLang As SQLiteService
    Private _langID As String

    Public Sub New(ByRef ssApp As SQLiteService, Optional ByRef ssLang As SQLiteService = Nothing, Optional langID As String = "")
        _ssApp = ssApp
        _ssLang = ssLang
        _langID = langID
    End Sub

    ''' <summary>
    ''' Looks up the text for code in the given language, or in the constructor's language when none
    ''' is given. Falls back to the code itself when no text is found, and returns "" for an empty
    ''' code. A language store must have been supplied.
    ''' </summary>
    Public Function GetLangText(ByVal code As String, Optional langID As String = "") As String
        If code Is Nothing OrElse code = "" Then Return ""
        Dim localText As String = _ssLang.Retrieve1V("SELECT text FROM langtext WHERE '" & Replace(IIf(langID.Length < 1, _langID, langID).ToString, "'", "''") & "' = langid AND '" & code.Replace("'", "''") & "' = code")
        If localText = "" Then
            Return code
        Else
            Return localText
        End If
    End Function

    Public Function GetAppSetting(propertyName As String) As String
        Return _ssApp.Retrieve1V("SELECT value FROM appsettings WHERE '" & Replace(propertyName, "'", "''") & "' = property")
    End Function

    ''' <summary>
    ''' Counts matching rows first, then UPDATEs an existing property or INSERTs a new one. Returns
    ''' the store's Modify result.
    ''' </summary>
    Public Function SetAppSetting(propertyName As String, propertyValue As String) As Boolean
        If _ssApp.Count("appsettings", "property = '" & Replace(propertyName, "'", "''") & "'") > 0 Then
            Return _ssApp.Modify("UPDATE appsettings SET value = '" & propertyValue.Replace("'", "''") & "' WHERE '" & Replace(propertyName, "'", "''") & "' = property")
        Else
            Return _ssApp.Modify("INSERT INTO appsettings(property, value) SELECT '" & Replace(propertyName, "'", "''") & "', '" & propertyValue.Replace("'", "''") & "'")
        End If
    End Function

End Class
End Namespace
