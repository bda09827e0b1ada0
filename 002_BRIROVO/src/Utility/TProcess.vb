Imports System.Management
Imports System.Diagnostics

Namespace Utility
''' <summary>
''' Wrapper to handle "System.Diagnostics.Process"
''' </summary>
Public Class TProcess
    Inherits Process


    ''' <summary>
    ''' Killing a process by given name.
    ''' If the method is "T" then the string would be Window Title of a process, otherwise "N"
    ''' </summary>
    ''' <param name="method">T -> killing process by Window Title, N -> By process name</param>
    ''' <param name="str">Window Title or Name of a process</param>
    Public Shared Sub KillProcess(method As String, str As String)
        ' Any error moves on to the next statement, except that a failing Kill reaches the caller.
        On Error Resume Next
        If Len(str.Trim) = 0 Then Exit Sub
        Dim myProcess As Process()
        myProcess = System.Diagnostics.Process.GetProcesses()
        For Each proc As Process In myProcess
            ' Title must match exactly, including case. Process name ignores case. Only the first
            ' match is killed, and any other method kills nothing. A process that can't be read (it
            ' has ended during the scan) is passed over.
            Err.Clear()
            If str = proc.MainWindowTitle And method = "T" Then
                If Err.Number = 0 Then On Error GoTo 0 : proc.Kill() : Exit For
            ElseIf str.ToLower = proc.ProcessName.ToLower And method = "N" Then
                If Err.Number = 0 Then On Error GoTo 0 : proc.Kill() : Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses external helper programs.
    ''' It takes 2 programmatic args and gives away 2 output args
    ''' </summary>
    ''' <param name="cmd">Helper program path</param>
    ''' <param name="args">Arguments</param>
    ''' <param name="output">The output of the progarm</param>
    ''' <param name="err">The error warning of the program</param>
    Public Shared Sub GetExternalOutput(cmd As String, args As String, ByRef output As String, ByRef err As String)
        Dim Prc As New Process
        With Prc.StartInfo
            ' Redirecting output requires UseShellExecute to be False.
            .UseShellExecute = False
            .RedirectStandardOutput = True
            .RedirectStandardError = True
            .CreateNoWindow = True
            .FileName = cmd
            .Arguments = args
        End With
        Prc = Process.Start(Prc.StartInfo)
        ' Both streams are read to the end before WaitForExit, so the call returns only after the
        ' helper has closed its output. The error stream is read alongside, so that a full error
        ' pipe can't stop the helper.
        Dim errRead = Prc.StandardError.ReadToEndAsync()
        output = Prc.StandardOutput.ReadToEnd()
        err = errRead.Result
        Prc.WaitForExit()
        Prc.Close()
    End Sub
End Class
End Namespace
