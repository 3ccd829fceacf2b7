Imports System.Data.SQLite

Partial Public Class mainform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the plain participants image when the pointer leaves, but reads btn4_on, which
    ''' within this file only btn_teilnehmer_Click sets to "1"; after any other page, or after help,
    ''' update or admin, the flag is "0" and the plain image returns.
    ''' </summary>
    Private Sub btn_teilnehmer_MouseLeave(sender As Object, e As EventArgs) Handles btn_teilnehmer.MouseLeave
        ' The btnN_on labels hold "1" for the active menu page and "0" for the others; the plain
        ' image is only restored when this button is not the active one, so the active page keeps
        ' its highlight.
        If btn4_on.Text = "0" Then
            ' Without the flag test, leaving the participants button while its page is open would
            ' replace the _on image set by the click handler with the plain one until the next
            ' click.
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer
        End If
    End Sub


    ''' <summary>
    ''' Shows the highlighted settings image while the pointer rests on the button, but only when
    ''' the settings page is not the active one; when it is, btn_einstellungen_Click has already set
    ''' the _on image, so nothing needs changing.
    ''' </summary>
    Private Sub btn_einstellungen_MouseHover(sender As Object, e As EventArgs) Handles btn_einstellungen.MouseHover
        If btn5_on.Text = "0" Then
            ' The highlight set here is undone only by btn_einstellungen_MouseLeave below, which
            ' tests the same flag, so hover and leave always agree on whether to touch the image.
            btn_einstellungen.Image = My.Resources.menu_einstellungen_on
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the hover handler: with btn5_on at "0" the plain image is put back, and with "1" the
    ''' active page keeps menu_einstellungen_on. Example: on the dashboard page btn5_on is "0", so
    ''' hover shows _on and leave restores the plain image; after clicking settings btn5_on is "1"
    ''' and both handlers do nothing.
    ''' </summary>
    Private Sub btn_einstellungen_MouseLeave(sender As Object, e As EventArgs) Handles btn_einstellungen.MouseLeave
        If btn5_on.Text = "0" Then
            btn_einstellungen.Image = My.Resources.menu_einstellungen
        End If
    End Sub

    ''' <summary>
    ''' Every page switch follows this pattern: with the participant edit panel open, the user must
    ''' confirm with OK before leaving, and Cancel keeps the current page untouched. Closing the box
    ''' by Esc or the title bar also returns Cancel.
    ''' </summary>
    Private Sub btn_dashboard_Click(sender As Object, e As EventArgs) Handles btn_dashboard.Click
        ' Only the visibility of teilnehmer_editmenupanel decides whether the prompt appears;
        ' teilnehmer_datagrid_CellContentDoubleClick makes it visible, so any page switch after
        ' opening a person for editing asks first.
        If teilnehmer_editmenupanel.Visible = True Then
            ' The box is modal and blocks until answered, so no flag, image or tab changes before
            ' the answer is known.
            Dim antwort As DialogResult = MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            ' With MessageBoxButtons.OKCancel the box returns only OK or Cancel, so the ElseIf OK
            ' branch covers every answer that does not exit.
            If antwort = DialogResult.Cancel Then
                Exit Sub
            ElseIf antwort = DialogResult.OK Then
                ' Exactly one btnN_on flag becomes "1"; the hover handlers read these flags, so
                ' flag and image must be changed together.
                btn1_on.Text = "1" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
                ' The images mirror the flags: only btn_dashboard gets its _on image, and the four
                ' other menu buttons are reset to plain so a highlight left from the previous page
                ' disappears.
                btn_dashboard.Image = My.Resources.menu_dashboard_on
                btn_auswertung.Image = My.Resources.menu_auswertung
                btn_veranstaltung.Image = My.Resources.menu_veranstaltung
                btn_teilnehmer.Image = My.Resources.menu_teilnehmer
                btn_einstellungen.Image = My.Resources.menu_einstellungen
                ' pagename shows the title of the current page and gets a fixed string in each
                ' handler.
                pagename.Text = "Dashboard"
                ' Setting SelectedTab is what actually shows the dashboard page; the flag and
                ' image lines before it only update the menu.
                main_tabcontrol.SelectedTab = tab_dashboard
            End If
        Else
            ' Same state change as the OK branch; both copies have to be kept in step when a page
            ' is added or renamed.
            btn1_on.Text = "1" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
            ' Reached when the edit panel is hidden, so no prompt is needed and the switch happens
            ' at once.
            btn_dashboard.Image = My.Resources.menu_dashboard_on
            btn_auswertung.Image = My.Resources.menu_auswertung
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer
            btn_einstellungen.Image = My.Resources.menu_einstellungen
            pagename.Text = "Dashboard"
            main_tabcontrol.SelectedTab = tab_dashboard
        End If

    End Sub

    ''' <summary>
    ''' Same structure as btn_dashboard_Click, with btn2_on as the only "1" flag and
    ''' menu_auswertung_on as the only highlighted image. Example: coming from the settings page,
    ''' btn5_on changes from "1" to "0", so hovering the settings button afterwards shows its _on
    ''' image again and leaving restores the plain one.
    ''' </summary>
    Private Sub btn_auswertung_Click(sender As Object, e As EventArgs) Handles btn_auswertung.Click
        If teilnehmer_editmenupanel.Visible = True Then
            Dim antwort As DialogResult = MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If antwort = DialogResult.Cancel Then
                Exit Sub
            ElseIf antwort = DialogResult.OK Then
                btn1_on.Text = "0" : btn2_on.Text = "1" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
                btn_dashboard.Image = My.Resources.menu_dashboard
                btn_auswertung.Image = My.Resources.menu_auswertung_on
                btn_veranstaltung.Image = My.Resources.menu_veranstaltung
                btn_teilnehmer.Image = My.Resources.menu_teilnehmer
                btn_einstellungen.Image = My.Resources.menu_einstellungen
                pagename.Text = "Auswertung"
                main_tabcontrol.SelectedTab = tab_auswertung
            End If
        Else
            btn1_on.Text = "0" : btn2_on.Text = "1" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
            btn_dashboard.Image = My.Resources.menu_dashboard
            btn_auswertung.Image = My.Resources.menu_auswertung_on
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer
            btn_einstellungen.Image = My.Resources.menu_einstellungen
            pagename.Text = "Auswertung"
            main_tabcontrol.SelectedTab = tab_auswertung
        End If

    End Sub

    ''' <summary>
    ''' Same structure again, with btn3_on as the only "1" flag, menu_veranstaltung_on as the only
    ''' highlighted image and tab_veranstaltung as the selected tab.
    ''' </summary>
    Private Sub btn_veranstaltung_Click(sender As Object, e As EventArgs) Handles btn_veranstaltung.Click
        If teilnehmer_editmenupanel.Visible = True Then
            Dim antwort As DialogResult = MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If antwort = DialogResult.Cancel Then
                Exit Sub
            ElseIf antwort = DialogResult.OK Then
                btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "1" : btn4_on.Text = "0" : btn5_on.Text = "0"
                btn_dashboard.Image = My.Resources.menu_dashboard
                btn_auswertung.Image = My.Resources.menu_auswertung
                btn_veranstaltung.Image = My.Resources.menu_veranstaltung_on
                btn_teilnehmer.Image = My.Resources.menu_teilnehmer
                btn_einstellungen.Image = My.Resources.menu_einstellungen
                pagename.Text = "Veranstlatung"
                main_tabcontrol.SelectedTab = tab_veranstaltung
            End If
        Else
            btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "1" : btn4_on.Text = "0" : btn5_on.Text = "0"
            btn_dashboard.Image = My.Resources.menu_dashboard
            btn_auswertung.Image = My.Resources.menu_auswertung
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung_on
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer
            btn_einstellungen.Image = My.Resources.menu_einstellungen
            pagename.Text = "Veranstlatung"
            main_tabcontrol.SelectedTab = tab_veranstaltung
        End If

    End Sub

    ''' <summary>
    ''' Besides making btn4_on the only "1" flag, this handler calls PersonChangeFormClear and
    ''' LoadTeilnehmer, so choosing the participants page while already on it runs both again
    ''' instead of doing nothing.
    ''' </summary>
    Private Sub btn_teilnehmer_Click(sender As Object, e As EventArgs) Handles btn_teilnehmer.Click
        If teilnehmer_editmenupanel.Visible = True Then
            Dim antwort As DialogResult = MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If antwort = DialogResult.Cancel Then
                Exit Sub
            ElseIf antwort = DialogResult.OK Then
                ' Setting btn4_on to "1" is what stops btn_teilnehmer_MouseLeave from replacing
                ' the _on image set just below.
                btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "1" : btn5_on.Text = "0"
                btn_dashboard.Image = My.Resources.menu_dashboard
                btn_auswertung.Image = My.Resources.menu_auswertung
                btn_veranstaltung.Image = My.Resources.menu_veranstaltung
                btn_teilnehmer.Image = My.Resources.menu_teilnehmer_on
                btn_einstellungen.Image = My.Resources.menu_einstellungen
                pagename.Text = "Teilnehmer"
                main_tabcontrol.SelectedTab = tab_teilnehmer
                ' Unlike the other pages, entering this one also calls PersonChangeFormClear and
                ' then LoadTeilnehmer, in that order and on both branches.
                PersonChangeFormClear()
                LoadTeilnehmer()
            End If
        Else
            btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "1" : btn5_on.Text = "0"
            btn_dashboard.Image = My.Resources.menu_dashboard
            btn_auswertung.Image = My.Resources.menu_auswertung
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer_on
            btn_einstellungen.Image = My.Resources.menu_einstellungen
            pagename.Text = "Teilnehmer"
            main_tabcontrol.SelectedTab = tab_teilnehmer
            PersonChangeFormClear()
            LoadTeilnehmer()
        End If
    End Sub

    ''' <summary>
    ''' Same structure with btn5_on as the only "1" flag; because both settings hover handlers test
    ''' btn5_on, they leave the button's image alone for as long as this page stays active.
    ''' </summary>
    Private Sub btn_einstellungen_Click(sender As Object, e As EventArgs) Handles btn_einstellungen.Click
        If teilnehmer_editmenupanel.Visible = True Then
            Dim antwort As DialogResult = MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If antwort = DialogResult.Cancel Then
                Exit Sub
            ElseIf antwort = DialogResult.OK Then
                btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "1"
                btn_dashboard.Image = My.Resources.menu_dashboard
                btn_auswertung.Image = My.Resources.menu_auswertung
                btn_veranstaltung.Image = My.Resources.menu_veranstaltung
                btn_teilnehmer.Image = My.Resources.menu_teilnehmer
                btn_einstellungen.Image = My.Resources.menu_einstellungen_on
                pagename.Text = "Einstellungen"
                main_tabcontrol.SelectedTab = tab_einstellungen
            End If
        Else
            btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "1"
            btn_dashboard.Image = My.Resources.menu_dashboard
            btn_auswertung.Image = My.Resources.menu_auswertung
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer
            btn_einstellungen.Image = My.Resources.menu_einstellungen_on
            pagename.Text = "Einstellungen"
            main_tabcontrol.SelectedTab = tab_einstellungen
        End If
    End Sub

    ''' <summary>
    ''' Help has its own button outside the five flagged menu buttons; this handler selects the tab
    ''' first and then clears all flags and images, while the page handlers select the tab after
    ''' updating the menu. Example: going from settings to help sets btn5_on from "1" to "0", so the
    ''' settings button reacts to hover again.
    ''' </summary>
    Private Sub btn_help_Click(sender As Object, e As EventArgs) Handles btn_help.Click
        If teilnehmer_editmenupanel.Visible = True Then
            Dim antwort As DialogResult = MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If antwort = DialogResult.Cancel Then
                Exit Sub
            ElseIf antwort = DialogResult.OK Then
                main_tabcontrol.SelectedTab = tab_help
                ' Help is not one of the five flagged menu buttons, so every flag is "0" and no
                ' menu image stays highlighted; hover then swaps images on all of them.
                btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
                btn_dashboard.Image = My.Resources.menu_dashboard
                btn_auswertung.Image = My.Resources.menu_auswertung
                btn_veranstaltung.Image = My.Resources.menu_veranstaltung
                btn_teilnehmer.Image = My.Resources.menu_teilnehmer
                btn_einstellungen.Image = My.Resources.menu_einstellungen
                pagename.Text = "Hilfe"
            End If
        Else
            main_tabcontrol.SelectedTab = tab_help
            ' Clearing every flag is what lets the settings hover handlers and
            ' btn_teilnehmer_MouseLeave swap images again after leaving either of those pages.
            btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
            btn_dashboard.Image = My.Resources.menu_dashboard
            btn_auswertung.Image = My.Resources.menu_auswertung
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer
            btn_einstellungen.Image = My.Resources.menu_einstellungen
            pagename.Text = "Hilfe"
        End If
    End Sub

    ''' <summary>
    ''' Identical in shape to btn_help_Click, only selecting tab_update and writing "Update" as the
    ''' page title.
    ''' </summary>
    Private Sub btn_update_Click(sender As Object, e As EventArgs) Handles btn_update.Click
        If teilnehmer_editmenupanel.Visible = True Then
            Dim antwort As DialogResult = MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If antwort = DialogResult.Cancel Then
                Exit Sub
            ElseIf antwort = DialogResult.OK Then
                main_tabcontrol.SelectedTab = tab_update
                ' As with help, all five flags are "0" because update has no flagged menu button.
                btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
                btn_dashboard.Image = My.Resources.menu_dashboard
                btn_auswertung.Image = My.Resources.menu_auswertung
                btn_veranstaltung.Image = My.Resources.menu_veranstaltung
                btn_teilnehmer.Image = My.Resources.menu_teilnehmer
                btn_einstellungen.Image = My.Resources.menu_einstellungen
                pagename.Text = "Update"
            End If
        Else
            main_tabcontrol.SelectedTab = tab_update
            btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
            btn_dashboard.Image = My.Resources.menu_dashboard
            btn_auswertung.Image = My.Resources.menu_auswertung
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer
            btn_einstellungen.Image = My.Resources.menu_einstellungen
            pagename.Text = "Update"
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once; FormClosing and FormClosed are not raised and no
    ''' unsaved-edits prompt appears, so anything still in the edit panel is lost.
    ''' </summary>
    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        End
    End Sub

    ''' <summary>
    ''' Because Enter always empties the box, a search term typed earlier is also erased when focus
    ''' comes back. Example: type a name and tab away, and the text stays because Leave restores the
    ''' placeholder only on empty; click back in and the name is gone.
    ''' </summary>
    Private Sub dashboard_search_Enter(sender As Object, e As EventArgs) Handles dashboard_search.Enter
        ' Entering always empties the box, so the placeholder text never becomes part of a search
        ' term.
        dashboard_search.Text = ""
    End Sub

    Private Sub dashboard_search_Leave(sender As Object, e As EventArgs) Handles dashboard_search.Leave
        ' Leaving an empty box puts the placeholder back; a typed search term stays.
        If dashboard_search.Text = "" Then dashboard_search.Text = "Personen suche..."
    End Sub

    ''' <summary>
    ''' A shorter form of the same guard: the MessageBox result is compared inline, Cancel leaves at
    ''' once, and every other answer falls through to the single block below, which is also the path
    ''' taken when the edit panel is hidden.
    ''' </summary>
    Private Sub btn_admin_Click(sender As Object, e As EventArgs) Handles btn_admin.Click
        If teilnehmer_editmenupanel.Visible = True Then
            If MessageBox.Show("WARNUNG! " & vbCrLf & "Nicht gespeicherte Änderungen gehen womöglich verloren.", "Warnung", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Exit Sub
        End If
        ' The page-switch steps appear once here, shared by the confirmed and the unprompted case,
        ' instead of being repeated per branch as in the handlers above.
        main_tabcontrol.SelectedTab = tab_admin
        ' Like help and update, admin has no flagged menu button, so all five flags are "0".
        btn1_on.Text = "0" : btn2_on.Text = "0" : btn3_on.Text = "0" : btn4_on.Text = "0" : btn5_on.Text = "0"
        btn_dashboard.Image = My.Resources.menu_dashboard
        btn_auswertung.Image = My.Resources.menu_auswertung
        btn_veranstaltung.Image = My.Resources.menu_veranstaltung
        btn_teilnehmer.Image = My.Resources.menu_teilnehmer
        btn_einstellungen.Image = My.Resources.menu_einstellungen
        pagename.Text = "Admin"
    End Sub

    ''' <summary>
    ''' Runs SkillboardUpdateAll with no unsaved-edits prompt and without changing the page or the
    ''' menu flags.
    ''' </summary>
    Private Sub dashboard_skillboard_save_Click(sender As Object, e As EventArgs) Handles dashboard_skillboard_save.Click
        SkillboardUpdateAll()
    End Sub

    ''' <summary>
    ''' Calls LoadSkillboard without any prompt and without changing the page or the menu flags.
    ''' </summary>
    Private Sub dahsboard_skillboard_refresh_Click(sender As Object, e As EventArgs) Handles dahsboard_skillboard_refresh.Click
        LoadSkillboard()
    End Sub


    'Design
    Private Sub teilnehmer_btn_add_MouseHover(sender As Object, e As EventArgs) Handles teilnehmer_btn_add.MouseHover
        ' MouseHover fires only after the mouse has rested on the control for a moment, so the
        ' border appears with a short delay; each matching MouseLeave sets it back to None.
        teilnehmer_btn_add.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Each control below gets a MouseHover and MouseLeave pair that only toggles BorderStyle
    ''' between FixedSingle and None; none of them reads the btnN_on flags, so their frames do not
    ''' depend on the active page.
    ''' </summary>
    Private Sub teilnehmer_btn_add_MouseLeave(sender As Object, e As EventArgs) Handles teilnehmer_btn_add.MouseLeave
        teilnehmer_btn_add.BorderStyle = BorderStyle.None
    End Sub

    Private Sub teilnehmer_btn_change_MouseHover(sender As Object, e As EventArgs) Handles teilnehmer_btn_change.MouseHover
        teilnehmer_btn_change.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub teilnehmer_btn_change_MouseLeave(sender As Object, e As EventArgs) Handles teilnehmer_btn_change.MouseLeave
        teilnehmer_btn_change.BorderStyle = BorderStyle.None
    End Sub

    Private Sub teilnehmer_btn_import_MouseHover(sender As Object, e As EventArgs) Handles teilnehmer_btn_import.MouseHover
        teilnehmer_btn_import.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub teilnehmer_btn_import_MouseLeave(sender As Object, e As EventArgs) Handles teilnehmer_btn_import.MouseLeave
        teilnehmer_btn_import.BorderStyle = BorderStyle.None
    End Sub

    Private Sub teilnehmer_btn_export_MouseHover(sender As Object, e As EventArgs) Handles teilnehmer_btn_export.MouseHover
        teilnehmer_btn_export.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub teilnehmer_btn_export_MouseLeave(sender As Object, e As EventArgs) Handles teilnehmer_btn_export.MouseLeave
        teilnehmer_btn_export.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' The person_ controls use the same pair; the frame is the only hover feedback these buttons
    ''' get in this file.
    ''' </summary>
    Private Sub person_delete_MouseHover(sender As Object, e As EventArgs) Handles person_delete.MouseHover
        person_delete.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub person_delete_MouseLeave(sender As Object, e As EventArgs) Handles person_delete.MouseLeave
        person_delete.BorderStyle = BorderStyle.None
    End Sub

    Private Sub person_urkunde_MouseHover(sender As Object, e As EventArgs) Handles person_urkunde.MouseHover
        person_urkunde.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub person_urkunde_MouseLeave(sender As Object, e As EventArgs) Handles person_urkunde.MouseLeave
        person_urkunde.BorderStyle = BorderStyle.None
    End Sub

    Private Sub person_save_MouseHover(sender As Object, e As EventArgs) Handles person_save.MouseHover
        person_save.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub person_save_MouseLeave(sender As Object, e As EventArgs) Handles person_save.MouseLeave
        person_save.BorderStyle = BorderStyle.None
    End Sub

    Private Sub person_abort_MouseHover(sender As Object, e As EventArgs) Handles person_abort.MouseHover
        person_abort.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub person_abort_MouseLeave(sender As Object, e As EventArgs) Handles person_abort.MouseLeave
        person_abort.BorderStyle = BorderStyle.None
    End Sub

    Private Sub person_addbtn_MouseHover(sender As Object, e As EventArgs) Handles person_addbtn.MouseHover
        person_addbtn.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub person_addbtn_MouseLeave(sender As Object, e As EventArgs) Handles person_addbtn.MouseLeave
        person_addbtn.BorderStyle = BorderStyle.None
    End Sub

    Private Sub person_newabort_MouseHover(sender As Object, e As EventArgs) Handles person_newabort.MouseHover
        person_newabort.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub person_newabort_MouseLeave(sender As Object, e As EventArgs) Handles person_newabort.MouseLeave
        person_newabort.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' The va_ controls follow the identical pattern; a control given only the hover handler would
    ''' keep its FixedSingle frame after the pointer leaves, so both handlers are needed.
    ''' </summary>
    Private Sub va_btn_neuestunier_MouseHover(sender As Object, e As EventArgs) Handles va_btn_neuestunier.MouseHover
        va_btn_neuestunier.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub va_btn_neuestunier_MouseLeave(sender As Object, e As EventArgs) Handles va_btn_neuestunier.MouseLeave
        va_btn_neuestunier.BorderStyle = BorderStyle.None
    End Sub

    Private Sub va_btn_tunierbearbeiten_MouseHover(sender As Object, e As EventArgs) Handles va_btn_tunierbearbeiten.MouseHover
        va_btn_tunierbearbeiten.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub va_btn_tunierbearbeiten_MouseLeave(sender As Object, e As EventArgs) Handles va_btn_tunierbearbeiten.MouseLeave
        va_btn_tunierbearbeiten.BorderStyle = BorderStyle.None
    End Sub

    Private Sub va_btn_tunierbackup_MouseHover(sender As Object, e As EventArgs) Handles va_btn_tunierbackup.MouseHover
        va_btn_tunierbackup.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub va_btn_tunierbackup_MouseLeave(sender As Object, e As EventArgs) Handles va_btn_tunierbackup.MouseLeave
        va_btn_tunierbackup.BorderStyle = BorderStyle.None
    End Sub

    Private Sub va_btn_choosetunier_MouseHover(sender As Object, e As EventArgs) Handles va_btn_choosetunier.MouseHover
        va_btn_choosetunier.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub va_btn_choosetunier_MouseLeave(sender As Object, e As EventArgs) Handles va_btn_choosetunier.MouseLeave
        va_btn_choosetunier.BorderStyle = BorderStyle.None
    End Sub

    Private Sub va_btn_savetunier_MouseHover(sender As Object, e As EventArgs) Handles va_btn_savetunier.MouseHover
        va_btn_savetunier.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub va_btn_savetunier_MouseLeave(sender As Object, e As EventArgs) Handles va_btn_savetunier.MouseLeave
        va_btn_savetunier.BorderStyle = BorderStyle.None
    End Sub

    Private Sub va_btn_abort_MouseHover(sender As Object, e As EventArgs) Handles va_btn_abort.MouseHover
        va_btn_abort.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub va_btn_abort_MouseLeave(sender As Object, e As EventArgs) Handles va_btn_abort.MouseLeave
        va_btn_abort.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Like the others, these set the property on the named control rather than on sender, so each
    ''' control needs its own pair of handlers.
    ''' </summary>
    Private Sub btn_tuniersave_MouseHover(sender As Object, e As EventArgs) Handles btn_tuniersave.MouseHover
        btn_tuniersave.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub btn_tuniersave_MouseLeave(sender As Object, e As EventArgs) Handles btn_tuniersave.MouseLeave
        btn_tuniersave.BorderStyle = BorderStyle.None
    End Sub

    Private Sub btn_tunierabort_MouseHover(sender As Object, e As EventArgs) Handles btn_tunierabort.MouseHover
        btn_tunierabort.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub btn_tunierabort_MouseLeave(sender As Object, e As EventArgs) Handles btn_tunierabort.MouseLeave
        btn_tunierabort.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Fills the edit form from the double-clicked grid row and puts the participants page into
    ''' edit mode, in this order: clear, show panels, resize and anchor, swap buttons, then copy
    ''' cell values.
    ''' </summary>
    Private Sub teilnehmer_datagrid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles teilnehmer_datagrid.CellContentDoubleClick
        ' Clearing first matters here: the checkboxes below are only ever set to Checked, and the
        ' payment fields are filled only for paid rows, so without it the values of the previously
        ' opened person would remain.
        PersonChangeFormClear()

        ' Unterpanel aufmachen
        teilnehmer_bearbeitungsmode_colorpanel.Visible = True
        ' The visibility of this panel is what every menu click tests before leaving the page, so
        ' opening it here arms the unsaved-edits warning.
        teilnehmer_editmenupanel.Visible = True

        ' Panel größenanpassen
        ' The management panel takes the height of the person panel so both line up.
        teilnehmer_verwaltungspanel.Height = teilnehmer_personenpanel.Height
        ' Fixed position in the parent's client coordinates; it is set before Anchor so the
        ' anchored distances to the edges are taken from this position and the new height.
        teilnehmer_verwaltungspanel.Location = New Point(334, 346)
        ' -1 sets every AnchorStyles bit, so all four edges are anchored and the panel resizes
        ' with the form.
        teilnehmer_verwaltungspanel.Anchor = -1

        ' Buttons anpassen
        person_endedit.Visible = True
        ' While editing, the edit panel and end-edit button are shown and the add, change, import
        ' and export buttons are hidden together with their labels, so each button and its label
        ' are toggled as a pair.
        teilnehmer_bearbeitenpanel.Visible = True
        teilnehmer_btn_add.Visible = False
        teilnehmer_addlable.Visible = False
        teilnehmer_btn_change.Visible = False
        teilnehmer_changelable.Visible = False
        teilnehmer_btn_import.Visible = False
        teilnehmer_importlable.Visible = False
        teilnehmer_btn_export.Visible = False
        teilnehmer_exportlable.Visible = False

        ' Auslesen und überschreiben
        Dim i As Integer = teilnehmer_datagrid.CurrentRow.Index
        ' Cells are read by column index, so the grid must keep columns 0 to 20 in this order; a
        ' column inserted in front would shift every field. Columns 0 to 4 are assigned directly,
        ' so these cells must hold values, not DBNull.
        person_id.Text = teilnehmer_datagrid.Item(0, i).Value
        person_vorname.Text = teilnehmer_datagrid.Item(1, i).Value
        person_nachname.Text = teilnehmer_datagrid.Item(2, i).Value
        person_verein.Text = teilnehmer_datagrid.Item(3, i).Value
        person_land.Text = teilnehmer_datagrid.Item(4, i).Value
        ' .ToString turns a DBNull cell into an empty string, so an empty email does not stop the
        ' mobile number from being read. Any other exception is swallowed.
        Try
            ' Columns 14 and 15 are read here, ahead of 5 to 13, and sit between the payment
            ' columns 12 and 13 and the score columns 16 to 18.
            person_email.Text = teilnehmer_datagrid.Item(14, i).Value.ToString
            person_mobile.Text = teilnehmer_datagrid.Item(15, i).Value.ToString
        Catch ex As Exception

        End Try

        person_bogenklasse.Text = teilnehmer_datagrid.Item(5, i).Value
        person_altersklasse.Text = teilnehmer_datagrid.Item(6, i).Value
        ' .ToString turns a DBNull cell into an empty string, whereas the plain Value-to-Text
        ' assignments above throw an InvalidCastException on DBNull.
        person_gruppe.Text = teilnehmer_datagrid.Item(7, i).Value.ToString
        ' Only the value 1 checks a box; 0 or any other number leaves it as the clear step set it.
        If teilnehmer_datagrid.Item(8, i).Value = 1 Then
            person_lizenz.CheckState = CheckState.Checked
        End If

        If teilnehmer_datagrid.Item(9, i).Value = 1 Then
            person_gast.CheckState = CheckState.Checked
        End If

        If teilnehmer_datagrid.Item(10, i).Value = 1 Then
            person_aktiv.CheckState = CheckState.Checked
        End If

        ' Payment date and sum are read only for paid rows; for unpaid rows the payment panel
        ' stays hidden and its fields keep their cleared contents.
        If teilnehmer_datagrid.Item(11, i).Value = 1 Then
            ' If the box was unchecked, this assignment raises person_bezahlt_CheckedChanged,
            ' which already makes the payment panel visible; the explicit Visible line after it
            ' gives the same result either way.
            person_bezahlt.CheckState = CheckState.Checked
            person_bezahlungspanel.Visible = True
            ' Columns 12 and 13 are assigned directly, so a paid row needs both filled; they are
            ' read only when column 11 is 1.
            person_bezahltam.Text = teilnehmer_datagrid.Item(12, i).Value
            person_bezahltsumme.Text = teilnehmer_datagrid.Item(13, i).Value
        End If
        ' Score columns use .ToString for the same DBNull reason as the group column.
        person_20.Text = teilnehmer_datagrid.Item(16, i).Value.ToString
        person_18.Text = teilnehmer_datagrid.Item(17, i).Value.ToString
        person_total.Text = teilnehmer_datagrid.Item(18, i).Value.ToString

        ' Columns 19 and 20 are assigned directly as well, so like columns 0 to 4 they must not be
        ' DBNull.
        person_veranstaltungid.Text = teilnehmer_datagrid.Item(19, i).Value
        person_modifydate.Text = teilnehmer_datagrid.Item(20, i).Value
    End Sub

    Private Sub person_endedit_Click(sender As Object, e As EventArgs) Handles person_endedit.Click
        ' Ending the edit and aborting below do the same two steps: clear the form, then reload
        ' the grid.
        PersonChangeFormClear()
        LoadTeilnehmer()
    End Sub

    ''' <summary>
    ''' Raised both by the user ticking the box and by the double-click handler setting CheckState,
    ''' so loading a paid row and ticking the box by hand show the panel the same way.
    ''' </summary>
    Private Sub person_bezahlt_CheckedChanged(sender As Object, e As EventArgs) Handles person_bezahlt.CheckedChanged
        ' Only Checked and Unchecked are handled; an Indeterminate state leaves the panel
        ' visibility as it was.
        If person_bezahlt.CheckState = CheckState.Checked Then
            person_bezahlungspanel.Visible = True
        End If
        If person_bezahlt.CheckState = CheckState.Unchecked Then
            person_bezahlungspanel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike person_abort and person_endedit, this reload does not call PersonChangeFormClear
    ''' first.
    ''' </summary>
    Private Sub teilnehmer_datagridrefresh_Click(sender As Object, e As EventArgs) Handles teilnehmer_datagridrefresh.Click
        LoadTeilnehmer()
    End Sub

    ''' <summary>
    ''' Runs without any confirmation, while the menu switches ask first whenever the edit panel is
    ''' open.
    ''' </summary>
    Private Sub person_abort_Click(sender As Object, e As EventArgs) Handles person_abort.Click
        PersonChangeFormClear()
        LoadTeilnehmer()
    End Sub

    ''' <summary>
    ''' This handler does no checks of its own before calling PersonSave.
    ''' </summary>
    Private Sub person_save_Click(sender As Object, e As EventArgs) Handles person_save.Click
        PersonSave()
    End Sub

    ''' <summary>
    ''' No confirmation is shown in this handler before PersonDelete runs.
    ''' </summary>
    Private Sub person_delete_Click(sender As Object, e As EventArgs) Handles person_delete.Click
        PersonDelete()
    End Sub
End Class
