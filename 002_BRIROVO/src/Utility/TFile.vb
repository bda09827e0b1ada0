' Windows shell helpers built on Win32 calls and COM automation. They cover file icons, the
' Properties dialog, opening files with an Open With fallback, shortcuts, INI reads, emptying the
' recycle bin and finding special folders. Most methods swallow errors through Try or On Error
' Resume Next, so a failure shows up as an empty or default result rather than an exception.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Utility
Public Class TFile
    ''' <summary>
    ''' Managed layout of SHELLEXECUTEINFO. The field order must match the native structure, because
    ''' the structure is passed ByRef to ShellExecuteEx.
    ''' </summary>
    Private Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public hwnd As IntPtr
        Public lpVerb As String
        Public lpFile As String
        Public lpParameters As String
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As IntPtr
        Public lpIDList As IntPtr
        Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As Integer
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Structure
    ''' <summary>
    ''' Values used as folder IDs for the Shell.Application NameSpace call. The exception is
    ''' MyDownloads, which GetSpecialFolder resolves through the name "shell:Downloads" instead.
    ''' </summary>
    Public Enum SpecialFolder As Integer
        CommonStartMenu = &H16
        MyVideos = &HE
        MyDownloads = &H2612
        CommonDesktop = 25
    End Enum
    ''' <summary>
    ''' The fixed buffers of 260 and 80 characters give the marshaled structure the size that
    ''' SHGetFileInfo is told through cbFileInfo.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Int32
        Public dwAttributes As Int32
        <System.Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure

    ''' <summary>
    ''' ANSI variant: the caller passes a preallocated string buffer, which the API fills in place.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function ShellExecuteEx Lib "shell32.dll" (ByRef lpShellInfo As SHELLEXECUTEINFO) As Integer
    Private Declare Function SHEmptyRecycleBin Lib "shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal hWnd As Integer, ByVal pszRootPath As String, ByVal dwFlags As Integer) As Integer
    Private Declare Function SHUpdateRecycleBinIcon Lib "shell32.dll" () As Integer
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Integer

    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Const SHERB_NOCONFIRMATION As Integer = &H1
    Private Const SHERB_NOPROGRESSUI As Integer = &H2
    Private Const SHERB_NOSOUND As Integer = &H4
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_USEFILEATTRIBUTES As Integer = &H10
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const SW_SHOWMINNOACTIVE As Integer = 7
    Private Const SEE_MASK_INVOKEIDLIST As Integer = &HC
    Private Const SEE_MASK_NOCLOSEPROCESS As Integer = &H40
    Private Const SEE_MASK_FLAG_NO_UI As Integer = &H400

    ''' <summary>
    ''' Asks the shell for the small icon by file type (USEFILEATTRIBUTES), so the file does not
    ''' need to exist. The managed Icon is built before DestroyIcon releases the native handle, and
    ''' that order must be kept.
    ''' </summary>
    Public Shared Function GetSmallIcon(ByVal file As String) As System.Drawing.Icon
        On Error Resume Next
        Dim fi As New SHFILEINFO()
        fi.szDisplayName = New String(CChar(vbNullChar), 260)
        fi.szTypeName = New String(CChar(vbNullChar), 80)
        SHGetFileInfo(file, FILE_ATTRIBUTE_NORMAL, fi, Marshal.SizeOf(fi), SHGFI_ICON + SHGFI_SMALLICON + SHGFI_USEFILEATTRIBUTES)

        GetSmallIcon = CType(System.Drawing.Icon.FromHandle(fi.hIcon).Clone(), System.Drawing.Icon)
        DestroyIcon(fi.hIcon)
    End Function


    ''' <summary>
    ''' Opens the shell Properties dialog for sFile through the "properties" verb. INVOKEIDLIST is
    ''' needed for that verb, and FLAG_NO_UI suppresses shell error dialogs. Exceptions are ignored.
    ''' </summary>
    Public Shared Sub ShowProperty(ByVal hWnd As IntPtr, ByVal sFile As String)
        Dim sei As New SHELLEXECUTEINFO()
        Try
            sei.cbSize = Marshal.SizeOf(sei)
            sei.fMask = SEE_MASK_NOCLOSEPROCESS Or SEE_MASK_INVOKEIDLIST Or SEE_MASK_FLAG_NO_UI
            sei.hwnd = hWnd
            sei.lpVerb = "properties"
            sei.lpFile = sFile
            sei.lpParameters = ""
            sei.lpDirectory = Nothing
            sei.nShow = SW_SHOWMINNOACTIVE
            sei.hInstApp = New IntPtr(0)
            sei.lpIDList = New IntPtr(0)
            sei.lpClass = Nothing
            sei.hkeyClass = New IntPtr(0)
            sei.dwHotKey = 0
            sei.hIcon = New IntPtr(0)
            sei.hProcess = New IntPtr(0)
            ShellExecuteEx(sei)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens a file or folder with its default handler. If Process.Start throws, it falls back to
    ''' the rundll32 Open With dialog, shown with the given window style.
    ''' </summary>
    Public Shared Sub ExecFileFolder(ByVal ff As String, ByVal focus As AppWinStyle)
        Try
            Process.Start(ff)
        Catch
            Shell("rundll32.exe shell32.dll,OpenAs_RunDLL " & ff, focus)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the other overload, with the fallback dialog shown normally and focused.
    ''' </summary>
    Public Shared Sub ExecFileFolder(ByVal ff As String)
        Try
            Process.Start(ff)
        Catch
            Shell("rundll32.exe shell32.dll,OpenAs_RunDLL " & ff, AppWinStyle.NormalFocus)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a .lnk file through the WSH COM object. The file is written only by Save, and any
    ''' failure returns False.
    ''' </summary>
    Public Shared Function CreateShortcut(ByVal shortcutName As String, ByVal target As String, ByVal startPath As String) As Boolean
        Try
            Dim objWSH As IWshRuntimeLibrary.WshShell = New IWshRuntimeLibrary.WshShell
            Dim objShortcut As IWshRuntimeLibrary.IWshShortcut = objWSH.CreateShortcut(shortcutName)
            objShortcut.TargetPath = target
            objShortcut.WorkingDirectory = startPath
            objShortcut.Save()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the value into a space-filled buffer of 65535 characters. The padding is trimmed, and
    ''' then Left drops the last remaining character.
    ''' </summary>
    Public Shared Function ReadIni(ByVal fileName As String, ByVal segment As String, ByVal keyName As String) As String
        On Error Resume Next
        Dim returnString As String = Space(65535)
        Dim lpDefault As String = ""
        GetPrivateProfileString(segment, keyName, lpDefault, returnString, 65535, fileName)
        Return Left(returnString.Trim, returnString.Trim.Length - 1)
    End Function

    ''' <summary>
    ''' A null root path empties the bin on every drive, with no confirmation, progress or sound.
    ''' The bin icon is then refreshed.
    ''' </summary>
    Public Shared Sub EmptyRecycleBin(ByVal hWnd As Integer)
        On Error Resume Next
        SHEmptyRecycleBin(hWnd, Nothing, SHERB_NOCONFIRMATION + SHERB_NOPROGRESSUI + SHERB_NOSOUND)
        SHUpdateRecycleBinIcon()
    End Sub

    ''' <summary>
    ''' Resolves the path through a late-bound Shell.Application object. Returns "" when the folder
    ''' cannot be resolved or the enum value is not handled.
    ''' </summary>
    Public Shared Function GetSpecialFolder(sf As SpecialFolder) As String
        On Error Resume Next
        Dim shell As Object, res As String = String.Empty
        shell = CreateObject("Shell.Application")
        Select Case sf
            Case SpecialFolder.CommonStartMenu
                res = shell.NameSpace(SpecialFolder.CommonStartMenu).Self.Path.ToString
            Case SpecialFolder.MyVideos
                res = shell.NameSpace(SpecialFolder.MyVideos).Self.Path.ToString
            Case SpecialFolder.MyDownloads
                res = shell.NameSpace("shell:Downloads").Self.Path.ToString
            Case SpecialFolder.CommonDesktop
                res = shell.NameSpace(SpecialFolder.CommonDesktop).Self.Path.ToString
        End Select
        shell = Nothing
        Return res
    End Function

    ''' <summary>
    ''' Returns False only when the shortcut target is a non-empty path that is neither an existing
    ''' file nor a folder. A blank target, a target containing "\{", or a link that cannot be read
    ''' (res stays empty) all return True.
    ''' </summary>
    Public Shared Function CheckShortcut(shortcut As String) As Boolean
        On Error Resume Next
        Dim shell As Object, res As String = String.Empty
        shell = CreateObject("Shell.Application").NameSpace(Path.GetDirectoryName(shortcut)).ParseName(Path.GetFileName(shortcut)).GetLink
        res = shell.Path
        shell = Nothing
        If res.Trim.Length < 1 Then Return True
        If res.ToLower.Contains("\{") Then Return True
        If FileIO.FileSystem.FileExists(res) OrElse FileIO.FileSystem.DirectoryExists(res) Then Return True
        Return False
    End Function


End Class
End Namespace
