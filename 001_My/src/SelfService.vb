' Shared helpers that compare a downloaded version string with MAIN_VER and offer the update
' pages, migrate and seed user settings, look up localized text, rebuild forms after a language
' change, and show a centered wait label. WaitPrompt disables a form and AfterPrompt re-enables
' it, so each WaitPrompt call needs a matching AfterPrompt. Most routines run under On Error
' Resume Next, so their failures pass silently.
Imports System.Media

Friend Module SelfService

    Sub CheckLatestVer(Optional ByVal silent As Boolean = False)

        Dim netVersion As String = String.Empty
        Dim wc As New Net.WebClient
        Dim log As String = LangText("cannot_connect") + vbCrLf + vbCrLf + LangText("set_proxy")
        Try
            ' A download exception goes to the Catch, which shows the same connection and proxy
            ' message as a bad response.
            netVersion = wc.DownloadString(My.Settings.u_ver)

            ' Only a reply of 3 to 9 characters is taken as a version; any other reply is treated
            ' as a failed connection.
            If netVersion.Length > 2 AndAlso netVersion.Length < 10 Then
                ' Any version other than MAIN_VER counts as newer.
                If netVersion <> MAIN_VER Then
                    If MsgBox(LangText("new_ver_found"), MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then
                        OpenRes(My.Settings.u_updates)
                        OpenRes(My.Settings.u_installer)
                        ' The program exits only if the user accepts the update, after both pages
                        ' are opened.
                        Application.Exit()
                    End If
                ElseIf Not silent Then
                    MsgBox(LangText("no_new_ver"), MsgBoxStyle.Information)
                End If

            ElseIf Not silent Then
                MsgBox(log, MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            If Not silent Then
                MsgBox(log, MsgBoxStyle.Exclamation)
            End If

        End Try

    End Sub

    Sub UpgradeSettings()

        On Error Resume Next
        If Not My.Settings.upgraded Then
            ' Upgrade copies values from the previous version's settings, and the flag saved right
            ' after keeps this from repeating on later starts.
            My.Settings.Upgrade()
            My.Settings.upgraded = True
            My.Settings.Save()
        End If

    End Sub

    Function LangText(ByVal entry As String) As String
        Dim str As String

        On Error Resume Next

        ' Keys are matched in lower case, and a key with no entry returns itself, so untranslated
        ' text shows as the raw key.
        If Declarer.xeL(entry.ToLower) IsNot Nothing Then
            str = Declarer.xeL(entry.ToLower).GetAttribute("text")
        Else
            str = entry
        End If

        Return str

    End Function

    Sub ReloadInterfacesWithLang()

        On Error Resume Next

        ' Disposing each form and setting it to Nothing makes My.Forms build a new instance on
        ' next use, with the new language. Main stays open and only reloads its text.
        My.Forms.About.Dispose()
        My.Forms.About = Nothing
        My.Forms.EventEditor.Dispose()
        My.Forms.EventEditor = Nothing
        My.Forms.LabelEditor.Dispose()
        My.Forms.LabelEditor = Nothing
        My.Forms.LabelsManager.Dispose()
        My.Forms.LabelsManager = Nothing
        My.Forms.Options.Dispose()
        My.Forms.Options = Nothing
        My.Forms.SingleEvent.Dispose()
        My.Forms.SingleEvent = Nothing
        My.Forms.TableView.Dispose()
        My.Forms.TableView = Nothing

        My.Forms.Main.LoadLangText()

    End Sub

    Sub InitSettings()

        On Error Resume Next

        With My.Settings
            .refresh = 1
            .years = 3
            .months = 2
            .weeks = 1
            .days = 1
            .hours = 1
            .minutes = 0
            .l_fn = "Segoe UI"
            .l_fs = 9
            .l_tcolor = Color.White.ToArgb()
            .l_bcolor = Color.FromArgb(79, 129, 189).ToArgb()
            .e_fn = "Segoe UI"
            .e_fs = 10
            .e_tcolor = Color.White.ToArgb()
            .e_bcolor = Color.FromArgb(79, 129, 189).ToArgb()
            .e_display = "|Y|D|S|HL|"
            .Save()
        End With

    End Sub

    Sub WaitPrompt(ByVal prompt As String, ByRef f As Form, ByRef l As Label)

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        f.Enabled = False
        l.Visible = True
        l.Text = prompt
        ' Centers the label in the client area, for example a width of 400 and a label of 100 give
        ' x = 150.
        l.Location = New Point((f.ClientSize.Width - l.Width) / 2, (f.ClientSize.Height - l.Height) / 2)
        l.BringToFront()
        f.Refresh()

    End Sub

    Sub AfterPrompt(ByRef f As Form, ByRef l As Label)

        On Error Resume Next

        Cursor.Current = Cursors.Default
        l.Visible = False
        f.Enabled = True

    End Sub

    Sub OpenRes(ByVal uri As String)

        On Error Resume Next
        ' The quotes keep a uri with spaces as one argument to explorer.
        Shell("explorer " + Chr(34) + uri + Chr(34), AppWinStyle.NormalFocus)

    End Sub

End Module
