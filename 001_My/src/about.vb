''' <summary>
''' Shows an About window whose title, labels, tooltips and donate-link text come from LangText, and
''' whose two logos and donate link open resources stored in settings through OpenRes. The
''' constructor builds the controls before LoadLangText runs, because that method writes into them.
''' The click handlers choose a setting by My.Settings.lang and use the default setting for any
''' other language code.
''' </summary>
Public Class About
    Private Sub Pictures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbProdLogo.Click, pbCompLogo.Click
        ' Errors are skipped silently unless the start path ends in Debug, so a failing OpenRes
        ' leaves the window open instead of raising.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Both pictures share this handler, and the sender's control name picks the branch, so any
        ' control not named pbCompLogo opens a product resource.
        If DirectCast(sender, Control).Name = "pbCompLogo" Then ' Company logo
            Select Case My.Settings.lang
                Case "de"
                    OpenRes(My.Settings.u_company_de)
                Case "fr"
                    OpenRes(My.Settings.u_company_fr)
                Case "sc"
                    OpenRes(My.Settings.u_company_sc)
                Case "tc"
                    OpenRes(My.Settings.u_company_tc)
                Case Else
                    OpenRes(My.Settings.u_company)
            End Select
        Else ' Product logo
            Select Case My.Settings.lang
                Case "de"
                    OpenRes(My.Settings.u_home_de)
                Case "fr"
                    OpenRes(My.Settings.u_home_fr)
                Case "sc"
                    OpenRes(My.Settings.u_home_sc)
                Case "tc"
                    OpenRes(My.Settings.u_home_tc)
                Case Else
                    OpenRes(My.Settings.u_home)
            End Select
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
    End Sub

    Private Sub LoadLangText()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Me.Text = LangText("about") + EFN
        lMember.Text = LangText("ph_solution")
        lVer.Text = LangText("version") + MAIN_VER + " (" + LangText("build") + BUILD_VER + ")"
        lCopyright.Text = LangText("copyright") + Declarer.copyright + " ZaldaNor Software Limited. " + LangText("rights")
        tt.SetToolTip(pbCompLogo, LangText("comp_home"))
        tt.SetToolTip(pbProdLogo, LangText("prod_home"))
        ' The LangText key is read from the link's AccessibleDescription rather than written here.
        llDonate.Text = "# " + LangText(llDonate.AccessibleDescription) + " #"
        ' Right-aligns the logo 3 pixels inside p: with p 400 wide and the logo 100 wide, Left
        ' becomes 297.
        pbCompLogo.Left = p.Width - pbCompLogo.Width - 3        ' for languages select
    End Sub

    Public Sub New()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        InitializeComponent()
        LoadLangText()
    End Sub

    Private Sub llDonate_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDonate.LinkClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Only simplified Chinese has its own donation resource; every other code, including de,
        ' fr and tc, opens u_pp.
        Select Case My.Settings.lang
            Case "sc"
                OpenRes(My.Settings.u_pp_sc) ' Personal Donation - simplified Chinese
            Case Else
                OpenRes(My.Settings.u_pp) ' Personal Donation - common kind
        End Select
    End Sub
End Class
