Partial Public Class Start
    Inherits System.Windows.Forms.Form

    ' Top of the next plugin panel in pluginPanels.
    Private nextPluginPanelTop As Integer = 0

    Private Sub appStart_Tick(sender As Object, e As EventArgs) Handles appStart.Tick
        appStart.Enabled = False
        detectInstalledApps_loadCleanSpaceInterface()
        panelHide(panelSTARTING, Me)
        panelShow(panelDASHBOARD, Me)
        preCalculationStarter.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds one plugin's panel in pluginPanels and its icon in pluginIcons. The control names
    ''' carry the uid, group code and plugin file name, because Start.Calculation.vb and
    ''' Start.Cleanup.vb find the controls and the plugin again by splitting these names on "_".
    ''' </summary>
    Private Sub load_CS_interface_plugin(ByVal path2plugin As String, ByVal installPath As String, ByVal version As String)
        Dim uid As String = readINI("GENERAL", "UID", path2plugin, "000")
        Dim title As String = readINI("GENERAL", "TITLE", path2plugin, "???")
        Dim justPluginName As String = System.IO.Path.GetFileName(path2plugin)
        Dim groupsCount As Integer = CInt(readINI("GENERAL", "GROUPS-COUNT", path2plugin, "0"))
        Dim panelWidth As Integer = pluginPanels.Width - 25

        Dim pluginPanel As New Panel With {.Name = uid & "_panel", .BackColor = Color.White, .Width = panelWidth}
        ' AutoScrollPosition is added, so a panel lands right even when pluginPanels is scrolled.
        pluginPanel.Location = New Point(0, nextPluginPanelTop + pluginPanels.AutoScrollPosition.Y)

        Dim icon As New PictureBox With {.Location = New Point(10, 8), .Size = New Size(32, 32), .SizeMode = PictureBoxSizeMode.Zoom}
        icon.Image = loadAPPicon(path2plugin, 32, True)
        pluginPanel.Controls.Add(icon)

        ' "0.0" is the version of a program whose version could not be read, so it is not shown.
        Dim titleText As String = title
        If version <> "0.0" Then titleText = title & " " & version
        Dim titleLabel As New Label With {.AutoSize = False, .Location = New Point(50, 8), .Size = New Size(panelWidth - 170, 22), .Font = New Font("Tahoma", 11, FontStyle.Bold), .Text = titleText}
        If Len(installPath) > 0 Then bindToolTip(titleLabel, title, installPath)
        pluginPanel.Controls.Add(titleLabel)

        Dim totalLabel As New Label With {.Name = uid & "_counterTotalLabel", .AutoSize = False, .Location = New Point(panelWidth - 120, 8), .Size = New Size(110, 22), .TextAlign = ContentAlignment.TopRight, .Font = New Font("Tahoma", 11, FontStyle.Bold), .ForeColor = colorizatorLinkColor, .Text = getTranslation("128")}
        pluginPanel.Controls.Add(totalLabel)

        ' Names split on "_" give the plugin file name at (2).
        Dim reCalcLink As New LinkLabel With {.Name = uid & "_reCalc_" & justPluginName, .AutoSize = True, .Location = New Point(50, 32), .Font = New Font("Tahoma", 8.25), .LinkColor = colorizatorLinkColor, .Text = getTranslation("116")}
        AddHandler reCalcLink.MouseClick, AddressOf reCalcAllPlugin
        pluginPanel.Controls.Add(reCalcLink)
        Dim deleteLink As New LinkLabel With {.Name = uid & "_deleteNow_" & justPluginName, .AutoSize = True, .Location = New Point(160, 32), .Font = New Font("Tahoma", 8.25), .LinkColor = colorizatorLinkColor, .Text = getTranslation("131")}
        AddHandler deleteLink.MouseClick, AddressOf deleteNowAllPlugin
        pluginPanel.Controls.Add(deleteLink)

        Dim groupTop As Integer = 56
        For groupCode As Integer = 1 To groupsCount
            Dim groupBox As New CheckBox With {.Name = uid & "_checkbox_" & groupCode & "_" & justPluginName, .AutoSize = False, .Location = New Point(50, groupTop), .Size = New Size(panelWidth - 200, 22), .Text = getTranslationOfGroupTitle(groupCode, path2plugin)}
            groupBox.Checked = isCheckBoxSelected(uid, groupCode, path2plugin)
            ' Joined only now, so setting the loaded state above runs no ONSELECT commands.
            AddHandler groupBox.CheckedChanged, AddressOf checkboxCheckedStatusChanged
            pluginPanel.Controls.Add(groupBox)

            Dim counterLabel As New Label With {.Name = uid & "_counterLabel_" & groupCode & "_" & justPluginName & "_N", .AutoSize = False, .Location = New Point(panelWidth - 120, groupTop + 2), .Size = New Size(110, 20), .TextAlign = ContentAlignment.TopRight, .Cursor = Cursors.Hand, .Text = "-"}
            Dim problems As String = isAny_PROBLEMS_ForProcessingOfThisGroup(groupCode, path2plugin)
            If Len(problems) > 0 Then counterLabel.Text = "*****" : bindToolTip(counterLabel, groupBox.Text, problems)
            AddHandler counterLabel.Click, AddressOf counterLabel_Click
            pluginPanel.Controls.Add(counterLabel)
            groupTop = groupTop + 26
        Next
        pluginPanel.Height = groupTop + 8
        pluginPanels.Controls.Add(pluginPanel)
        nextPluginPanelTop = nextPluginPanelTop + pluginPanel.Height + 10

        ' The icons stand in rows of four; pluginIconsPlaced counts the icons placed so far.
        Dim pluginIcon As New PictureBox With {.Name = "img" & uid, .Size = New Size(pluginIconSize, pluginIconSize), .SizeMode = PictureBoxSizeMode.Zoom, .Cursor = Cursors.Hand}
        pluginIcon.Location = New Point(10 + (pluginIconsPlaced Mod 4) * (pluginIconSize + 12), pluginIconsTop + (pluginIconsPlaced \ 4) * (pluginIconSize + 12))
        pluginIcon.Image = loadAPPicon(path2plugin, pluginIconSize, True)
        bindToolTip(pluginIcon, "", title)
        AddHandler pluginIcon.Click, AddressOf pluginIcon_Click
        pluginIcons.Controls.Add(pluginIcon)
        pluginIconsPlaced = pluginIconsPlaced + 1
        If pluginIcons.Height < pluginIcon.Bottom + 10 Then pluginIcons.Height = pluginIcon.Bottom + 10
    End Sub

    Private Sub pluginIcon_Click(sender As Object, e As EventArgs)
        Dim pluginIcon As PictureBox = DirectCast(sender, PictureBox)
        Dim pluginPanel As Panel = pluginPanels.Controls.Item(pluginIcon.Name.Substring(3) & "_panel")
        If pluginPanel Is Nothing Then Exit Sub
        ' Top is shown minus the scroll offset; AutoScrollPosition takes the offset as positive.
        pluginPanels.AutoScrollPosition = New Point(0, pluginPanel.Top - pluginPanels.AutoScrollPosition.Y)
    End Sub

    ''' <summary>
    ''' Shows the items of the group whose counter was clicked in the tracks viewer; Button2
    ''' goes back to the list.
    ''' </summary>
    Private Sub counterLabel_Click(sender As Object, e As EventArgs)
        ' A second measuring run while the list is counted would mix into forProgressDataLabel.
        If preCalculationInProgress = True Then
            MsgBox(getTranslation("181"), MsgBoxStyle.Information, softwareTitle)
            Exit Sub
        End If
        Dim myArray() As String = DirectCast(sender, Label).Name.Split(CChar("_"))
        Dim groupCode As Integer = CInt(myArray(2))
        Dim PluginsFile As String = pluginsFolder & "\" & myArray(3)

        Label3.Text = readINI("GENERAL", "TITLE", PluginsFile, "???") & ": " & getTranslationOfGroupTitle(groupCode, PluginsFile)
        tracksViewerContent.Text = ""
        tracksViewerContent.Visible = False
        tracksCalcWait.Image = Image.FromFile((imagesFolder & "\" & "preview.gif").Replace("\", "/"))
        tracksCalcWait.Visible = True
        panelHide(panelLIST, Me)
        panelShow(panelTRACKS_VIEWER, Me)
        Application.DoEvents()

        Dim problems As String = isAny_PROBLEMS_ForProcessingOfThisGroup(groupCode, PluginsFile)
        If Len(problems) > 0 Then
            tracksViewerContent.Text = problems
        Else
            Dim passCheck As Tuple(Of String, String, Long, Long, Long) = processingONDELETEgroupX(False, Nothing, Nothing, PluginsFile, groupCode)
            ' Items are one a line; the text box needs CR LF to break them.
            tracksViewerContent.Text = passCheck.Item1.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        End If
        ' The image box lies over the text box's corner, so it goes once the items are there.
        tracksCalcWait.Image = Nothing
        tracksCalcWait.Visible = False
        tracksViewerContent.Visible = True
    End Sub

    ''' <summary>
    ''' Shows (or hides) the processing image beside a group's counter while it is measured. One
    ''' picture box serves every group, since one group is measured at a time.
    ''' </summary>
    Private Sub refreshGIFprocessing(ByVal show As Boolean, ByVal uid As String, ByVal path2plugin As String, ByVal panel As Panel, ByVal groupCode As Integer)
        Try
            If show = False Then
                If tempGIFimage IsNot Nothing Then tempGIFimage.Visible = False
                Exit Sub
            End If
            If tempGIFimage Is Nothing Then
                tempGIFimage = New PictureBox With {.Size = New Size(18, 18), .SizeMode = PictureBoxSizeMode.Zoom}
                tempGIFimage.Image = Image.FromFile((imagesFolder & "\" & "preview.gif").Replace("\", "/"))
            End If
            Dim counterLabel As Label = panel.Controls.Item(uid & "_counterLabel_" & groupCode & "_" & System.IO.Path.GetFileName(path2plugin) & "_N")
            tempGIFimage.Parent = panel
            tempGIFimage.Location = New Point(counterLabel.Left - 22, counterLabel.Top)
            tempGIFimage.Visible = True
            tempGIFimage.BringToFront()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tells of a plugin detected (isNew) or no longer detected since the last start. An empty
    ''' path is a UID whose plugin file is gone, and there is nothing to name.
    ''' </summary>
    Private Sub showMessageAboutNewOrRemovedApp(ByVal path2plugin As String, ByVal isNew As Boolean)
        If Len(path2plugin) = 0 Then Exit Sub
        Dim title As String = readINI("GENERAL", "TITLE", path2plugin, "???")
        If isNew = True Then
            MsgBox(title & ": new program detected. Its traces are now listed in " & softwareTitle & ".", MsgBoxStyle.Information, softwareTitle)
        Else
            MsgBox(title & ": this program is no longer detected. Its traces are not listed any more.", MsgBoxStyle.Information, softwareTitle)
        End If
    End Sub

End Class
