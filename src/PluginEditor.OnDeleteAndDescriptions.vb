' This partial form builds ON-DELETE cleaning command lines and bulk-renames group titles across
' the plugin .ini files in pluginsFolder. Choosing a delete type calls showParameters, which sets
' the prompts and default values for up to five inputs. Button40 then joins the type keyword, the
' non-empty inputs and TextBox18 into one line and appends it to TextBox10. For renaming,
' loadAllDescriptions lists unique group titles, and allDescriptionsItemSelected stores the chosen
' title in Label41 and lists related titles. Button48 rewrites every group whose TITLE equals
' Label41, so a title must be selected before renaming.
Partial Public Class PluginEditor
    Inherits System.Windows.Forms.Form

    Friend WithEvents panelFileList As System.Windows.Forms.Panel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents panelCleaningOptions As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents panelAddONDELETE As System.Windows.Forms.Panel
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents radioDELETE2 As System.Windows.Forms.RadioButton
    Friend WithEvents radioDELETE1 As System.Windows.Forms.RadioButton
    Friend WithEvents radioDELETE3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The p1 to p5 labels and the p1i to p5i text boxes form five prompt/input pairs, and
    ''' showParameters shows only the pairs whose prompt is non-empty.
    ''' </summary>
    Friend WithEvents p1i As System.Windows.Forms.TextBox
    Friend WithEvents p1 As System.Windows.Forms.Label
    Friend WithEvents p2i As System.Windows.Forms.TextBox
    Friend WithEvents p2 As System.Windows.Forms.Label
    Friend WithEvents p5i As System.Windows.Forms.TextBox
    Friend WithEvents p5 As System.Windows.Forms.Label
    Friend WithEvents p4i As System.Windows.Forms.TextBox
    Friend WithEvents p4 As System.Windows.Forms.Label
    Friend WithEvents p3i As System.Windows.Forms.TextBox
    Friend WithEvents p3 As System.Windows.Forms.Label
    Friend WithEvents radioDELETE6 As System.Windows.Forms.RadioButton
    Friend WithEvents radioDELETE5 As System.Windows.Forms.RadioButton
    Friend WithEvents radioDELETE4 As System.Windows.Forms.RadioButton
    Friend WithEvents radioDELETE7 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelRenameDescriptions As System.Windows.Forms.Panel
    Friend WithEvents TextBoxRD As System.Windows.Forms.TextBox
    ''' <summary>
    ''' allDescriptions holds each group title once, while AllDescr holds search results as "title
    ''' |index" lines, where the index points into allDescriptions.
    ''' </summary>
    Friend WithEvents allDescriptions As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Label41 holds the original title being renamed; while it is empty, Button48 does nothing.
    ''' </summary>
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents AllDescr As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        ' Leaves the add panel without appending anything to TextBox10.
        panelHide(panelAddONDELETE, Me)
        panelShow(panelCleaningOptions, Me)
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        ' The radios are tested in order, so if several were checked the last one tested wins; if
        ' none is checked the keyword stays empty.
        Dim delComm As String = ""
        If radioDELETE1.Checked Then
            delComm = "FILE"
        End If
        If radioDELETE2.Checked Then
            delComm = "FILES"
        End If
        If radioDELETE3.Checked Then
            delComm = "FOLDER"
        End If
        If radioDELETE4.Checked Then
            delComm = "REGPAIR"
        End If
        If radioDELETE5.Checked Then
            delComm = "REGFOLDER"
        End If
        If radioDELETE6.Checked Then
            delComm = "REGTREE"
        End If
        If radioDELETE7.Checked Then
            delComm = "INI"
        End If
        ' With no delete type chosen, nothing is appended and the panel stays open.
        If Len(delComm) = 0 Then Exit Sub
        ' Empty inputs are skipped, so later values move left: FILES with p1i "*", p2i "NONE" and
        ' TextBox18 "x" gives "FILES * NONE x".
        If p1i.Text.Length > 0 Then delComm = delComm & " " & p1i.Text
        If p2i.Text.Length > 0 Then delComm = delComm & " " & p2i.Text
        If p3i.Text.Length > 0 Then delComm = delComm & " " & p3i.Text
        If p4i.Text.Length > 0 Then delComm = delComm & " " & p4i.Text
        If p5i.Text.Length > 0 Then delComm = delComm & " " & p5i.Text
        ' TextBox18 is always added after a space, even when empty, and each command ends with its
        ' own line break.
        TextBox10.Text = TextBox10.Text & delComm & " " & TextBox18.Text & vbNewLine
        panelHide(panelAddONDELETE, Me)
        panelShow(panelCleaningOptions, Me)
    End Sub


    ''' <summary>
    ''' Every pair is hidden first so that no prompt from an earlier delete type remains on screen.
    ''' </summary>
    Private Sub showParameters(ByVal r1 As String, ByVal r2 As String, ByVal r3 As String, ByVal r4 As String, ByVal r5 As String, ByVal preFill1 As String, ByVal preFill2 As String, ByVal preFill3 As String, ByVal preFill4 As String, ByVal preFill5 As String)
        p1.Visible = False
        p1i.Visible = False
        p2.Visible = False
        p2i.Visible = False
        p3.Visible = False
        p3i.Visible = False
        p4.Visible = False
        p4i.Visible = False
        p5.Visible = False
        p5i.Visible = False


        ' Default values are written to every box, hidden or not, and the empty defaults clear
        ' hidden boxes so Button40 does not pick up stale text.
        p1i.Text = preFill1
        p2i.Text = preFill2
        p3i.Text = preFill3
        p4i.Text = preFill4
        p5i.Text = preFill5

        If r1.Length > 0 Then
            p1.Visible = True
            p1i.Visible = True
            p1.Text = r1
        End If
        If r2.Length > 0 Then
            p2.Visible = True
            p2i.Visible = True
            p2.Text = r2
        End If
        If r3.Length > 0 Then
            p3.Visible = True
            p3i.Visible = True
            p3.Text = r3
        End If
        If r4.Length > 0 Then
            p4.Visible = True
            p4i.Visible = True
            p4.Text = r4
        End If
        If r5.Length > 0 Then
            p5.Visible = True
            p5i.Visible = True
            p5.Text = r5
        End If
    End Sub

    Private Sub radioDELETE1_CheckedChanged(sender As Object, e As EventArgs) Handles radioDELETE1.CheckedChanged
        ' FILE takes no parameters, so all five pairs end up hidden and empty.
        If radioDELETE1.Checked Then showParameters("", "", "", "", "", "", "", "", "", "")
    End Sub

    Private Sub radioDELETE2_CheckedChanged(sender As Object, e As EventArgs) Handles radioDELETE2.CheckedChanged
        ' CheckedChanged fires on both check and uncheck, and this guard lets only the newly
        ' checked button reset the prompts.
        If Not radioDELETE2.Checked Then Exit Sub
        showParameters("Which files to include? * means all", "Which files to exclude? Say: NONE or template", "", "", "", "*", "NONE", "", "", "")
    End Sub

    Private Sub radioDELETE3_CheckedChanged(sender As Object, e As EventArgs) Handles radioDELETE3.CheckedChanged
        If Not radioDELETE3.Checked Then Exit Sub
        ' FOLDER is the only type that uses all five inputs, with the first one prefilled as Y.
        showParameters("n/a, leave Y for default", "Which FOLDERS to include? * means all", "Which FOLDERS to exclude? Say: NONE or template", "Which files to include? * means all", "Which files to exclude? Say: NONE or template", "Y", "*", "NONE", "*", "NONE")
    End Sub

    Private Sub radioDELETE4_CheckedChanged(sender As Object, e As EventArgs) Handles radioDELETE4.CheckedChanged
        ' REGPAIR, like FILE, hides and clears every input.
        If radioDELETE4.Checked Then showParameters("", "", "", "", "", "", "", "", "", "")
    End Sub

    Private Sub radioDELETE5_CheckedChanged(sender As Object, e As EventArgs) Handles radioDELETE5.CheckedChanged
        If Not radioDELETE5.Checked Then Exit Sub
        showParameters("Keys to include? ALL or NONE", "Keys to exclude? ALL or NONE", "", "", "", "ALL", "NONE", "", "", "")
    End Sub

    Private Sub radioDELETE6_CheckedChanged(sender As Object, e As EventArgs) Handles radioDELETE6.CheckedChanged
        If Not radioDELETE6.Checked Then Exit Sub
        showParameters("Folders to include? ALL or NONE", "Folders to exclude? ALL or NONE", "Keys to include? ALL or NONE", "Keys to exclude? ALL or NONE", "", "ALL", "NONE", "ALL", "NONE", "")
    End Sub

    Private Sub radioDELETE7_CheckedChanged(sender As Object, e As EventArgs) Handles radioDELETE7.CheckedChanged
        If Not radioDELETE7.Checked Then Exit Sub
        ' For INI, only the value input gets a default, NULL, while Section and Key start empty.
        showParameters("Section", "Key", "Set value (NULL means empty string)", "", "", "", "", "NULL", "", "")
    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        ' Copies a single backtick to the clipboard and beeps as confirmation; Button41 does the
        ' same.
        Clipboard.SetText("`")
        Beep()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Clipboard.SetText("`")
        Beep()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        ' Appends two backticks to the comment text that Button40 places after the parameters.
        TextBox18.Text = TextBox18.Text & "``"
    End Sub

    ''' <summary>
    ''' Rebuilds the title list from scratch by reading GROUPS-COUNT under GENERAL in each .ini and
    ''' then TITLE from GROUP-1 through GROUP-n. Label41 and AllDescr are cleared so no stale
    ''' selection survives.
    ''' </summary>
    Private Sub loadAllDescriptions()
        Label41.Text = ""
        AllDescr.Items.Clear()
        allDescriptions.Items.Clear()
        For Each f In IO.Directory.GetFiles(pluginsFolder)
            ' EndsWith here is case-sensitive, so a file ending in ".INI" is not read.
            If f.EndsWith(".ini") Then
                ' A missing count reads as "0", so files without groups are skipped.
                Dim Gr As Integer = readINI("GENERAL", "GROUPS-COUNT", f, "0")
                If Gr > 0 Then
                    For gi = 1 To Gr
                        Dim nm As String = readINI("GROUP-" & gi, "TITLE", f, "")
                        Dim isThere As Boolean = False
                        ' Titles are compared exactly, so names that differ only in case appear as
                        ' separate entries.
                        For i = 0 To allDescriptions.Items.Count - 1
                            If allDescriptions.Items(i) = nm Then isThere = True
                        Next
                        Dim showIT As Boolean = False
                        ' When CheckBox10 is checked, groups that already carry a TITLE-EDITED
                        ' stamp are left out. A title that is edited in one file but unedited in
                        ' another still appears through the unedited group.
                        If CheckBox10.Checked And Len(readINI("GROUP-" & gi, "TITLE-EDITED", f, "")) = 0 Then showIT = True
                        If Not CheckBox10.Checked Then showIT = True
                        If Not isThere Then If showIT Then allDescriptions.Items.Add(nm)
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        panelHide(panelFileList, Me)
        panelShow(PanelRenameDescriptions, Me)
        loadAllDescriptions()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        panelHide(PanelRenameDescriptions, Me)
        panelShow(panelFileList, Me)
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        ' Needs both a new title and a selected original title.
        If Len(TextBoxRD.Text) = 0 Then Exit Sub
        If Len(Label41.Text) = 0 Then Exit Sub
        For Each f In IO.Directory.GetFiles(pluginsFolder)
            If f.EndsWith(".ini") Then
                Dim Gr As Integer = readINI("GENERAL", "GROUPS-COUNT", f, "0")
                If Gr > 0 Then
                    For gi = 1 To Gr
                        Dim nm As String = readINI("GROUP-" & gi, "TITLE", f, "")
                        ' The match is exact, and every group in every plugin with that title is
                        ' renamed, not just the one that was clicked.
                        If nm = Label41.Text Then
                            writeINI("GROUP-" & gi, "TITLE", TextBoxRD.Text, f)
                            ' Stamps the rename with the current Unix time; this is the key
                            ' CheckBox10 uses to hide edited titles.
                            writeINI("GROUP-" & gi, "TITLE-EDITED", getUnixTime(DateTime.UtcNow).ToString, f)
                        End If
                    Next
                End If
            End If
        Next
        TextBoxRD.Text = ""
        Label41.Text = ""
        AllDescr.Items.Clear()
        ' The index is saved before reloading, but the renamed list may shrink or reorder, so the
        ' same index can now select a neighbouring title, ready for the next edit.
        Dim n As Integer = allDescriptions.SelectedIndex
        loadAllDescriptions()
        If n < allDescriptions.Items.Count Then allDescriptions.SelectedIndex = n
        allDescriptionsItemSelected()
    End Sub

    ''' <summary>
    ''' Fills TextBoxRD and Label41 with the chosen title. Then, for each space-separated word
    ''' longer than two characters, it lists a header and every other title containing that word,
    ''' ignoring case. For example, "Temp files" gives a header block for "Temp" and one for
    ''' "files", but a word such as "of" is skipped.
    ''' </summary>
    Private Sub allDescriptionsItemSelected()
        If allDescriptions.SelectedIndex < 0 Then Exit Sub
        TextBoxRD.Text = allDescriptions.Items(allDescriptions.SelectedIndex)
        Label41.Text = allDescriptions.Items(allDescriptions.SelectedIndex)
        AllDescr.Items.Clear()
        Dim allWords() As String = Label41.Text.Split(" ")
        For Each wrd In allWords
            If Len(wrd) > 2 Then
                Dim ADDED As Boolean = False
                AllDescr.Items.Add("**** " & wrd & " ****")
                For i = 0 To allDescriptions.Items.Count - 1
                    ' The selected title itself is excluded, so a word found only in it yields
                    ' NOTHING FOUND.
                    If InStr(LCase(allDescriptions.Items(i)), LCase(wrd)) > 0 And allDescriptions.Items(i) <> Label41.Text Then
                        ADDED = True
                        ' The "|index" suffix lets AllDescr_MouseClick jump back to this entry in
                        ' allDescriptions.
                        AllDescr.Items.Add(allDescriptions.Items(i) & " |" & i)
                    End If
                Next
                If ADDED Then
                    AllDescr.Items.Add("")
                Else
                    AllDescr.Items.Add("NOTHING FOUND")
                    AllDescr.Items.Add("")
                End If
            End If
        Next
    End Sub

    Private Sub allDescriptions_MouseClick(sender As Object, e As MouseEventArgs) Handles allDescriptions.MouseClick
        allDescriptionsItemSelected()
    End Sub

    Private Sub AllDescr_MouseClick(sender As Object, e As MouseEventArgs) Handles AllDescr.MouseClick
        ' Headers, blank lines and NOTHING FOUND contain no " |", so clicking them does nothing.
        If AllDescr.SelectedIndex < 0 Then Exit Sub
        Dim items As String = AllDescr.Items(AllDescr.SelectedIndex)
        If InStr(items, " |") > 0 Then
            Dim sp() As String = items.Split("|")
            ' The text after the bar is converted implicitly to the index, and the list entry is
            ' then handled as if it had been clicked directly.
            allDescriptions.SelectedIndex = sp(1)
            allDescriptionsItemSelected()
        End If
    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        ' Reloads the list whenever the filter changes, which also clears the current selection.
        loadAllDescriptions()
    End Sub


    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        TextBox21.Text = TextBox4.Text
    End Sub

    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged
        ' Checking CheckBox9 unchecks CheckBox1, but this handler does not act on the reverse
        ' case.
        If CheckBox9.Checked Then CheckBox1.Checked = False
    End Sub

End Class
