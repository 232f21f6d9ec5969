Imports System.Configuration
Imports System.Collections.Specialized

''' <summary>
''' Framework connection: the protocolN starts, the update and feedback services and the links.
''' </summary>
Module sysConnect

    ' The vendor's site; getURL builds the program's pages on it.
    Private Const homepageURL As String = "http://www.vendor.example/clean-space/"

    ''' <summary>
    ''' The program starts itself with one "protocolN" argument to show a single dialog. True when
    ''' such an argument was handled, so the calling form closes at once.
    ''' </summary>
    Public Function sysInitialization(ByVal form As Form) As Boolean
        ' The exe's .config may point the update and feedback service elsewhere (a local stand-in).
        Dim service As String = ConfigurationManager.AppSettings("sysProtocolScriptOnTheWeb")
        If Len(service) > 0 Then sysProtocolScriptOnTheWeb = service
        Dim args() As String = Environment.GetCommandLineArgs()
        If args.Length <> 2 Then Return False
        Return runProtocol(args(1))
    End Function

    Public Function runProtocol(ByVal protocol As String) As Boolean
        ' The dialogs come before the form's own load has found the translations.
        If Len(Detection.imagesFolder) = 0 And protocol.StartsWith("protocol") Then detectImagesFolder()
        Select Case protocol
            Case "protocol1" : checkForUpdates()
            Case "protocol8" : purchasePRO()
            Case "protocol10" : showAboutBox()
            Case "protocol13" : sendFeedback()
            Case Else : Return False
        End Select
        Return True
    End Function

#Region "protocol1: updates"

    ''' <summary>
    ''' Versions compare part by part as numbers: as text "1.0.10" would sort before "1.0.9".
    ''' </summary>
    Public Function isNewerVersion(ByVal latest As String, ByVal current As String) As Boolean
        Dim a() As String = latest.Trim().Split("."c)
        Dim b() As String = current.Trim().Split("."c)
        For i As Integer = 0 To Math.Max(a.Length, b.Length) - 1
            Dim x As Double = 0, y As Double = 0
            If i < a.Length Then x = Val(a(i))
            If i < b.Length Then y = Val(b(i))
            If x <> y Then Return x > y
        Next
        Return False
    End Function

    ''' <summary>
    ''' The service answers the latest version on its first line, and "IMPORTANT" on a second line
    ''' for an important update. Saves UpdateAvailable (2 newer, 3 important, 0 none) for the
    ''' dashboard; a failed check leaves the last result.
    ''' </summary>
    Private Sub checkForUpdates()
        Dim current As String = getApplicationVersion(True)
        Dim box As New sysMsgBox()
        box.textHeader = getTranslation("C008")
        box.button2show = False
        Try
            Dim answer() As String
            Using WC = New Net.WebClient
                answer = WC.DownloadString(sysProtocolScriptOnTheWeb & "?action=update&product=" & Uri.EscapeDataString(SCN) & "&version=" & current & "&jupiter=" & getJupiterVersion & "&pcid=" & PCID()).Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            End Using
            Dim latest As String = answer(0).Trim()
            If isNewerVersion(latest, current) Then
                Dim level As Integer = 2
                If answer.Length > 1 AndAlso answer(1).Trim() = "IMPORTANT" Then level = 3
                sSave("UpdateAvailable", level)
                box.textMessage = "Version " & latest & " is available (this is " & current & ")."
            Else
                sSave("UpdateAvailable", 0)
                box.textMessage = "You have the latest version (" & current & ")."
            End If
        Catch ex As Exception
            box.textMessage = "The update service could not be reached: " & ex.Message
        End Try
        box.ShowDialog()
    End Sub

#End Region

#Region "protocol8: PRO"

    ''' <summary>
    ''' Stand-in for the billing service: no purchase can be made here, so it always answers unpaid.
    ''' </summary>
    Public Function askActivationService() As Boolean
        Return False
    End Function

    Private Sub purchasePRO()
        Dim box As New sysMsgBox()
        box.textHeader = getTranslation("C010")
        box.someImage = My.Resources.pro
        box.button2show = False
        ' softwareActivated is never set here: only a paid answer could, and none comes.
        If askActivationService() = False Then box.textMessage = "No purchase is possible in this build; the PRO features stay locked."
        box.ShowDialog()
    End Sub

#End Region

#Region "protocol10: about"

    Private Sub showAboutBox()
        Dim about As New Form With {.Text = getTranslation("C009") & " " & softwareTitle, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False, .BackColor = Color.White, .ClientSize = New Size(420, 120 + 22 * namesOfStaff.Length)}
        about.Controls.Add(New Label With {.Text = softwareTitle & " " & getApplicationVersion(True), .Location = New Point(12, 12), .Size = New Size(396, 24), .Font = New Font("Tahoma", 11, FontStyle.Bold)})
        about.Controls.Add(New Label With {.Text = getTranslation("125"), .Location = New Point(12, 40), .Size = New Size(396, 20)})
        Dim top As Integer = 66
        ' Each record is NAME|CONTRIBUTION|LINK; a given link makes the line clickable.
        For Each person As String In namesOfStaff
            Dim parts() As String = (person & "||").Split("|"c)
            Dim line As Label
            If Len(parts(2)) > 0 Then
                Dim link As New LinkLabel With {.Tag = parts(2)}
                AddHandler link.LinkClicked, Sub(s, e) Process.Start(CStr(CType(s, LinkLabel).Tag))
                line = link
            Else
                line = New Label
            End If
            line.Text = parts(0) & " - " & parts(1)
            line.Location = New Point(12, top)
            line.Size = New Size(396, 20)
            about.Controls.Add(line)
            top += 22
        Next
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(312, top + 12), .Size = New Size(96, 28)}
        about.Controls.Add(ok)
        about.AcceptButton = ok
        about.ShowDialog()
    End Sub

#End Region

#Region "protocol13: feedback"

    ''' <summary>
    ''' Posts the user's text to the vendor script with the version, language and PCID.
    ''' </summary>
    Private Sub sendFeedback()
        Dim box As New sysMsgBox()
        box.textHeader = getTranslation("S023")
        box.textMessage = "Write what you think of " & softwareTitle & ". It is sent to its makers."
        box.textfieldShow = True
        box.button1text = "Send"
        If box.ShowDialog() <> DialogResult.OK Or Len(box.textfieldText.Trim()) = 0 Then Exit Sub
        Dim answer As String
        Try
            Using WC = New Net.WebClient
                Dim fields As New NameValueCollection From {{"action", "feedback"}, {"product", SCN}, {"version", getApplicationVersion(True)}, {"lang", getLanguage()}, {"pcid", PCID()}, {"text", box.textfieldText}}
                answer = Text.Encoding.UTF8.GetString(WC.UploadValues(sysProtocolScriptOnTheWeb, fields)).Trim()
            End Using
            If answer = "OK" Then answer = "Thank you! Your message was sent."
        Catch ex As Exception
            answer = "The message could not be sent: " & ex.Message
        End Try
        MsgBox(answer, MsgBoxStyle.Information, softwareTitle)
    End Sub

#End Region

    ''' <summary>
    ''' Records the day of the first run in stats.txt; later runs keep it.
    ''' </summary>
    Public Sub postInitialization(ByVal form As Form)
        Dim stats As String = getProgramSettingsDirectoryIn_AppDataRoaming() & "\stats.txt"
        If Len(readINI("START", "DAY", stats)) > 0 Then Exit Sub
        writeINI("START", "DAY", Date.Now.ToShortDateString(), stats)
        writeINI("START", "DAY-UNIX", getUnixTime(Date.UtcNow).ToString(), stats)
    End Sub

    Public Function getURL(ByVal name As String, Optional ByVal extra As String = "") As String
        Select Case name
            Case "AllSupportedApps" : Return homepageURL & "supported-programs/" & extra
            Case Else : Return homepageURL & extra
        End Select
    End Function

    ' The pulse_* hooks invite to subscriptions, purchases, other programs and feedback through the
    ' vendor's billing and ad services, which this build has not: they do nothing.
    Public Sub pulse_CheckOrInvite_Subscription(ByVal form As Form)
    End Sub

    Public Sub pulse_CheckOrInvite_PurchasePRO()
    End Sub

    Public Sub pulse_CheckOrInvite_OfferOurOtherPrograms()
    End Sub

    Public Sub pulse_CheckOrInvite_Feedback()
    End Sub

End Module
