' Stand-in for IWshRuntimeLibrary, the Windows Script Host object model (COM), which is not to be
' had here. It keeps the members TFile calls: WshShell.CreateShortcut and the shortcut's
' TargetPath, WorkingDirectory and Save. Save writes the shortcut as a freedesktop desktop entry
' (Type=Link) at the given path; Shell32.Shell (ProgId "Shell.Application") reads it back.
Namespace IWshRuntimeLibrary

    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As IWshShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Interface IWshShortcut
        Property TargetPath As String
        Property WorkingDirectory As String
        Sub Save()
    End Interface

    Friend Class WshShortcut
        Implements IWshShortcut

        Private ReadOnly _path As String

        Public Sub New(ByVal pathLink As String)
            _path = pathLink
        End Sub

        Public Property TargetPath As String = "" Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String = "" Implements IWshShortcut.WorkingDirectory

        Public Sub Save() Implements IWshShortcut.Save
            File.WriteAllLines(_path, {"[Desktop Entry]", "Type=Link",
                                       "Name=" & Escape(Path.GetFileNameWithoutExtension(_path)),
                                       "URL=" & Escape(TargetPath), "Path=" & Escape(WorkingDirectory)})
        End Sub

        Private Shared Function Escape(ByVal s As String) As String
            Return If(s, "").Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(vbTab, "\t")
        End Function

        ''' <summary>Reads a key of a desktop entry written by Save; Nothing when the file is no shortcut.</summary>
        Friend Shared Function ReadKey(ByVal file As String, ByVal key As String) As String
            Dim lines() As String = IO.File.ReadAllLines(file)
            If lines.Length = 0 OrElse lines(0).Trim <> "[Desktop Entry]" Then Return Nothing
            For Each l As String In lines
                If l.StartsWith(key & "=") Then
                    Dim v As String = l.Substring(key.Length + 1), sb As New Text.StringBuilder
                    For i As Integer = 0 To v.Length - 1
                        If v(i) = "\"c AndAlso i < v.Length - 1 Then
                            i += 1
                            Select Case v(i)
                                Case "n"c : sb.Append(vbLf)
                                Case "r"c : sb.Append(vbCr)
                                Case "t"c : sb.Append(vbTab)
                                Case "s"c : sb.Append(" "c)
                                Case Else : sb.Append(v(i))
                            End Select
                        Else
                            sb.Append(v(i))
                        End If
                    Next
                    Return sb.ToString
                End If
            Next
            Return Nothing
        End Function
    End Class

End Namespace
