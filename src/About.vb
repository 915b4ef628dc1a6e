' The About window fills its labels with localized text when it is constructed, then on Load shows
' the license state and applies the theme background. The licensee name is chosen by license type,
' falling back between user and company. Licensed labels are colored green and trial labels
' orange, and the form is then passed to DisplayLicense. Clicking either logo opens a settings
' address chosen by the current language. Each routine ignores errors with On Error Resume Next
' unless startPath ends in "Debug".
Imports TSSFL.Utility.General
Imports TSSFL.Utility

Public Class About

    Private Sub LoadLicense()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' An empty licenseType is treated as the trial version.
        If licenseType.Length > 0 Then
            lLicensed.Text = LangText("licensed_to")
            ' SG, PS and HM prefer the user name and fall back to company, while TM and EP do the
            ' reverse; any other type leaves lCUName with its earlier text.
            If InStrings(licenseType, {"SG", "PS", "HM"}) Then
                lCUName.Text = licUser
                If lCUName.Text.Trim.Length < 1 Then lCUName.Text = licCompany
            ElseIf InStrings(licenseType, {"TM", "EP"}) Then
                lCUName.Text = licCompany
                If lCUName.Text.Trim.Length < 1 Then lCUName.Text = licUser
            End If
            ' Doubling ampersands stops the Label from reading "&" as a mnemonic prefix, so "A&B"
            ' displays as written.
            lCUName.Text = lCUName.Text.Replace("&", "&&")
            lCUName.ForeColor = Drawing.Color.FromArgb(0, 174, 29)
            lLicenseType.ForeColor = Drawing.Color.FromArgb(0, 174, 29)
        Else
            lLicensed.Text = LangText("trial_version")
            lCUName.Text = LangText("webo_trial")
            lCUName.ForeColor = Drawing.Color.FromArgb(243, 82, 37)
            lLicenseType.ForeColor = Drawing.Color.FromArgb(243, 82, 37)
        End If
        DisplayLicense(Me)
    End Sub

    Private Sub Pictures_Click(sender As Object, e As EventArgs) Handles pbProdLogo.Click, pbCompLogo.Click
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Both logos share this handler, and the sender's control name decides between the company
        ' and product addresses.
        If DirectCast(sender, Control).Name = "pbCompLogo" Then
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
        Else
            ' The product home has only "sc" and "tc" variants, so "de" and "fr" use the default.
            Select Case My.Settings.lang
                Case "sc"
                    OpenRes(My.Settings.u_home_sc)
                Case "tc"
                    OpenRes(My.Settings.u_home_tc)
                Case Else
                    OpenRes(My.Settings.u_home)
            End Select
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        LoadLicense()
        SetTheme()
    End Sub
    Private Sub SetTheme()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Me.BackColor = theme("main")
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Me.Text = LangText("about") & "WinExt® Batch Operator"
        lMember.Text = LangText("twes")
        lVer.Text = LangText("version") & "2.0 (" & LangText("build") & "012)"
        lCopyright.Text = LangText("copyright") & copyright & " ZaldaNor Software Limited. " & LangText("rights")
        tt.SetToolTip(pbCompLogo, LangText("comp_home"))
        tt.SetToolTip(pbProdLogo, LangText("prod_home"))
        ' Places the company logo 3 pixels in from the right end of p.Width.
        pbCompLogo.Left = p.Width - pbCompLogo.Width - 3
    End Sub

    Sub New()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        InitializeComponent()
        LoadLangText()
    End Sub

End Class
