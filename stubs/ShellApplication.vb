Imports System.Runtime.InteropServices

' Stand-in for the Windows shell's "Shell.Application" object (COM, Shell32), which is not to be
' had here; CreateObject("Shell.Application") makes it through its ProgId. It keeps the members
' TFile calls: NameSpace(...).Self.Path and NameSpace(...).ParseName(name).GetLink.Path.
' NameSpace takes a folder path, "shell:Downloads" or one of the CSIDL numbers TFile names, mapped
' to this user's folders (the XDG user directories, from user-dirs.dirs); like the shell, it gives
' Nothing for a folder that is not there. GetLink reads a shortcut that IWshRuntimeLibrary wrote.
Namespace Shell32

    <ProgId("Shell.Application")>
    Public Class Shell
        Private Const CSIDL_MYVIDEO As Integer = &HE
        Private Const CSIDL_COMMON_STARTMENU As Integer = &H16
        Private Const CSIDL_COMMON_DESKTOPDIRECTORY As Integer = 25

        Public Function [NameSpace](ByVal vDir As Object) As Folder
            Dim dir As String
            If TypeOf vDir Is String Then
                dir = CStr(vDir)
                If dir.Equals("shell:Downloads", StringComparison.OrdinalIgnoreCase) Then dir = UserDir("XDG_DOWNLOAD_DIR", "Downloads")
            Else
                Select Case CInt(vDir)
                    Case CSIDL_MYVIDEO : dir = UserDir("XDG_VIDEOS_DIR", "Videos")
                    Case CSIDL_COMMON_DESKTOPDIRECTORY : dir = UserDir("XDG_DESKTOP_DIR", "Desktop")
                    Case CSIDL_COMMON_STARTMENU : dir = Path.Combine(XdgHome("XDG_DATA_HOME", ".local/share"), "applications")
                    Case Else : Return Nothing
                End Select
            End If
            If dir = "" OrElse Not Directory.Exists(dir) Then Return Nothing
            Return New Folder(Path.GetFullPath(dir))
        End Function

        Private Shared Function XdgHome(ByVal var As String, ByVal under As String) As String
            Dim v As String = Environment.GetEnvironmentVariable(var)
            If String.IsNullOrEmpty(v) Then v = Path.Combine(Environment.GetEnvironmentVariable("HOME"), under)
            Return v
        End Function

        ''' <summary>A folder from user-dirs.dirs (lines such as XDG_VIDEOS_DIR="$HOME/Videos"), else ~/name.</summary>
        Private Shared Function UserDir(ByVal key As String, ByVal name As String) As String
            Dim home As String = Environment.GetEnvironmentVariable("HOME")
            Dim conf As String = Path.Combine(XdgHome("XDG_CONFIG_HOME", ".config"), "user-dirs.dirs")
            If File.Exists(conf) Then
                For Each l As String In File.ReadAllLines(conf)
                    l = l.Trim
                    If l.StartsWith(key & "=") Then Return l.Substring(key.Length + 1).Trim(""""c).Replace("$HOME", home)
                Next
            End If
            Return Path.Combine(home, name)
        End Function
    End Class

    Public Class Folder
        Private ReadOnly _path As String

        Friend Sub New(ByVal dir As String)
            _path = dir
        End Sub

        Public ReadOnly Property Self As FolderItem
            Get
                Return New FolderItem(_path)
            End Get
        End Property

        Public Function ParseName(ByVal bName As String) As FolderItem
            Dim p As String = Path.Combine(_path, bName)
            If File.Exists(p) OrElse Directory.Exists(p) Then Return New FolderItem(p)
            Return Nothing
        End Function
    End Class

    Public Class FolderItem
        Public ReadOnly Property Path As String

        Friend Sub New(ByVal p As String)
            Path = p
        End Sub

        ''' <summary>The shortcut this item is; an error when it is none.</summary>
        Public ReadOnly Property GetLink As ShellLinkObject
            Get
                Dim target As String = Nothing
                If File.Exists(Path) Then target = IWshRuntimeLibrary.WshShortcut.ReadKey(Path, "URL")
                If target Is Nothing Then Throw New InvalidOperationException(Path & " is not a shortcut.")
                Return New ShellLinkObject(target)
            End Get
        End Property
    End Class

    Public Class ShellLinkObject
        Public ReadOnly Property Path As String

        Friend Sub New(ByVal target As String)
            Path = target
        End Sub
    End Class

End Namespace
