Imports System.Data.SQLite

''' <summary>
''' Setup wizard form with three pages, tracked by the text "0", "1" or "2" in tabstatus. It
''' collects profile settings and event data, builds two SQLite database files in a timer-driven
''' sequence and then offers a restart.
''' </summary>
Public Class wizard

    Private Sub wizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Opening and closing a connection is enough to create the settings file, because the SQLite
    ''' provider creates a missing database file on open by default. The path is relative to the
    ''' working directory. Restarting work_timer at the end hands control back to work_timer_Tick,
    ''' so the progress bar moves on to the next step.
    ''' </summary>
    Private Sub CreateSettingsDB()
        Dim conn = New SQLiteConnection()
        conn.ConnectionString = "Data Source=data/database/settings.s3db;"
        conn.Open()
        conn.Close()
        work_timer.Start()
    End Sub

    ''' <summary>
    ''' Runs the whole text of settings_sql as one command, so that script may hold several
    ''' statements separated by semicolons. A failure only shows a message box; the timer still
    ''' restarts and the sequence goes on to the next step.
    ''' </summary>
    Private Sub CreateSettingsTables()
        Dim conn = New SQLiteConnection()
        Dim sql As String = settings_sql.Text
        conn.ConnectionString = "Data Source=data/database/settings.s3db;"
        conn.Open()
        Dim command As SQLiteCommand
        Try
            command = conn.CreateCommand
            command.CommandText = sql
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()
        conn.Close()
        work_timer.Start()
    End Sub

    ''' <summary>
    ''' Same pattern as CreateSettingsDB but for the content database file, which later steps fill
    ''' with the event row and the optional demo rows.
    ''' </summary>
    Private Sub CreateContentDB()
        Dim conn = New SQLiteConnection()
        conn.ConnectionString = "Data Source=data/database/3dskillboard.s3db;"
        conn.Open()
        conn.Close()
        work_timer.Start()
    End Sub

    ''' <summary>
    ''' Same pattern as CreateSettingsTables, running the script held in content_sql against the
    ''' content database.
    ''' </summary>
    Private Sub CreateContentTables()
        Dim conn = New SQLiteConnection()
        Dim sql As String = content_sql.Text
        conn.ConnectionString = "Data Source=data/database/3dskillboard.s3db;"
        conn.Open()
        Dim command As SQLiteCommand
        Try
            command = conn.CreateCommand
            command.CommandText = sql
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()
        conn.Close()
        work_timer.Start()
    End Sub

    ''' <summary>
    ''' End stops the whole process at once. This button is hidden once the build sequence starts,
    ''' so quitting here happens before any database step has run.
    ''' </summary>
    Private Sub btn_wizard_close_Click(sender As Object, e As EventArgs) Handles btn_wizard_close.Click
        End
    End Sub

    ''' <summary>
    ''' Advances the page state kept as text in tabstatus. Each move to a new page disables Next.
    ''' Only a successful btn_settingssave or btn_va_save click enables it again, so a page cannot
    ''' be skipped without saving it.
    ''' </summary>
    Private Sub btn_wizard_next_Click(sender As Object, e As EventArgs) Handles btn_wizard_next.Click
        If tabstatus.Text = "0" Then
            tabstatus.Text = "1"
            btn_wizard_back.Visible = True
            wizard_tabcontrol.SelectedTab = tab_db
            success_1.Visible = True
            btn_wizard_next.Enabled = False
        ElseIf tabstatus.Text = "1" Then
            tabstatus.Text = "2"
            btn_wizard_back.Visible = True
            wizard_tabcontrol.SelectedTab = tab_end
            btn_wizard_next.Text = "Fertigstellen"
            success_2.Visible = True
            btn_wizard_next.Enabled = False
        ElseIf btn_wizard_next.Text = "Fertigstellen" Then
            va_datenpanel.Visible = False
            fertigstellung_text.Text = ""
            creator_panel.Visible = True
            btn_wizard_next.Visible = False
            btn_wizard_back.Visible = False
            btn_wizard_close.Visible = False
            ' Hides every navigation button so pages cannot change and the wizard cannot be closed
            ' while the databases are built. It then starts the step sequence in work_timer_Tick
            ' at one tick every 100 ms.
            work_timer.Interval = 100
            work_timer.Start()

        End If
    End Sub

    ''' <summary>
    ''' Going back from status "1" unlocks the settings fields and refills them with defaults,
    ''' clearing the admin password. Going back from status "2" unlocks the event fields but keeps
    ''' what was typed into them.
    ''' </summary>
    Private Sub btn_wizard_back_Click(sender As Object, e As EventArgs) Handles btn_wizard_back.Click
        If tabstatus.Text = "1" Then
            tabstatus.Text = "0"
            btn_wizard_back.Visible = False
            wizard_tabcontrol.SelectedTab = tab_welcome
            btn_wizard_next.Text = "Weiter"
            success_1.Visible = False
            success_2.Visible = False
            btn_wizard_next.Enabled = True

            settings_profilname.ReadOnly = False
            settings_fullscreen.Enabled = True
            settings_autoupdate.Enabled = True
            settings_ping.ReadOnly = False
            settings_updateurl.ReadOnly = False
            settings_updatefileformat.ReadOnly = False
            settings_adminpw.ReadOnly = False
            settings_debugmode.Enabled = True
            btn_settingssave.Visible = True

            ' These defaults match the standard values quoted in the validation messages of
            ' btn_settingssave.
            settings_profilname.Text = "Profil1"
            settings_ping.Text = "150"
            settings_updateurl.Text = "http://www.updatehost.example/3dskillboard/updates/"
            settings_updatefileformat.Text = ".exe"
            settings_adminpw.Text = ""
        ElseIf tabstatus.Text = "2" Then    'Back to Database
            tabstatus.Text = "1"
            btn_wizard_back.Visible = True
            wizard_tabcontrol.SelectedTab = tab_db
            btn_wizard_next.Text = "Weiter"
            btn_wizard_next.Enabled = True

            ' Reverses everything btn_va_save locked, so the event data can be edited and saved
            ' again before finishing.
            va_error.Visible = False
            va_name.Enabled = True
            va_ort.Enabled = True
            va_datum.Enabled = True
            va_zusatz.Enabled = True
            va_veranstalter.Enabled = True
            va_tunierleiter.Enabled = True
            va_schiedsrichter.Enabled = True
            va_logo.Enabled = True
            btn_logodialog.Enabled = True
            va_demoimport.Enabled = True
            btn_va_save.Visible = True
            success_3.Visible = False


        End If

    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order and stops at the first empty one. Only that
    ''' label turns red and the other labels are reset to black, so at most one field is flagged at
    ''' a time. For example, with both ping and admin password empty, only the ping label is red;
    ''' the password is reported on the next save after ping is filled.
    ''' </summary>
    Private Sub btn_settingssave_Click(sender As Object, e As EventArgs) Handles btn_settingssave.Click
        If settings_profilname.Text = "" Then
            lbl_profilename.ForeColor = Color.Red
            error_message.Text = "Der Profilname darf nicht leer sein." & vbCrLf & "(Standard Profil1)"
            error_message.Visible = True

            lbl_ping.ForeColor = Color.Black
            lbl_updateurl.ForeColor = Color.Black
            lbl_updatefileformat.ForeColor = Color.Black
            lbl_adminpw.ForeColor = Color.Black
        ElseIf settings_ping.Text = "" Then
            lbl_ping.ForeColor = Color.Red
            error_message.Text = "Der PING Text darf nicht leer sein." & vbCrLf & "(Standard 150)"
            error_message.Visible = True

            lbl_profilename.ForeColor = Color.Black
            lbl_updateurl.ForeColor = Color.Black
            lbl_updatefileformat.ForeColor = Color.Black
            lbl_adminpw.ForeColor = Color.Black
        ElseIf settings_updateurl.Text = "" Then
            lbl_updateurl.ForeColor = Color.Red
            error_message.Text = "Die Update URL darf nicht leer sein." & vbCrLf & "(Standard http://www.updatehost.example/3dskillboard/updates/)"
            error_message.Visible = True

            lbl_profilename.ForeColor = Color.Black
            lbl_ping.ForeColor = Color.Black
            lbl_updatefileformat.ForeColor = Color.Black
            lbl_adminpw.ForeColor = Color.Black
        ElseIf settings_updatefileformat.Text = "" Then
            lbl_updatefileformat.ForeColor = Color.Red
            error_message.Text = "Das Update Fileformat darf nicht leer sein." & vbCrLf & "(Standard .exe)"
            error_message.Visible = True

            lbl_profilename.ForeColor = Color.Black
            lbl_ping.ForeColor = Color.Black
            lbl_updateurl.ForeColor = Color.Black
            lbl_adminpw.ForeColor = Color.Black
        ElseIf settings_adminpw.Text = "" Then
            lbl_adminpw.ForeColor = Color.Red
            error_message.Text = "Das Admin Passwort darf nicht leer sein."
            error_message.Visible = True

            lbl_profilename.ForeColor = Color.Black
            lbl_ping.ForeColor = Color.Black
            lbl_updateurl.ForeColor = Color.Black
            lbl_updatefileformat.ForeColor = Color.Black
        Else
            error_message.Text = "Error Message"
            error_message.Visible = False

            lbl_profilename.ForeColor = Color.Black
            lbl_ping.ForeColor = Color.Black
            lbl_updateurl.ForeColor = Color.Black
            lbl_updatefileformat.ForeColor = Color.Black
            lbl_adminpw.ForeColor = Color.Black

            ' On success the fields are frozen, so CreateSettingsData later writes exactly the
            ' values that passed this check. Back from status "1" unfreezes them.
            settings_profilname.ReadOnly = True
            settings_fullscreen.Enabled = False
            settings_autoupdate.Enabled = False
            settings_ping.ReadOnly = True
            settings_updateurl.ReadOnly = True
            settings_updatefileformat.ReadOnly = True
            settings_adminpw.ReadOnly = True
            settings_debugmode.Enabled = False
            btn_settingssave.Visible = False
            btn_wizard_next.Enabled = True
            success_2.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' va_name, va_ort, va_veranstalter, va_tunierleiter and va_schiedsrichter must be non-empty.
    ''' va_zusatz, va_datum, va_logo and va_demoimport are not checked. One shared error label is
    ''' shown for any missing field, without naming which one.
    ''' </summary>
    Private Sub btn_va_save_Click(sender As Object, e As EventArgs) Handles btn_va_save.Click
        If va_name.Text = "" Then
            va_error.Visible = True
        ElseIf va_ort.Text = "" Then
            va_error.Visible = True
        ElseIf va_veranstalter.Text = "" Then
            va_error.Visible = True
        ElseIf va_tunierleiter.Text = "" Then
            va_error.Visible = True
        ElseIf va_schiedsrichter.Text = "" Then
            va_error.Visible = True
        Else
            ' Locks every event field that CreateContentData reads later, and enables Next for the
            ' final page.
            va_error.Visible = False
            va_name.Enabled = False
            va_ort.Enabled = False
            va_datum.Enabled = False
            va_zusatz.Enabled = False
            va_veranstalter.Enabled = False
            va_tunierleiter.Enabled = False
            va_schiedsrichter.Enabled = False
            va_logo.Enabled = False
            btn_logodialog.Enabled = False
            va_demoimport.Enabled = False
            btn_va_save.Visible = False
            btn_wizard_next.Enabled = True
            success_3.Visible = True

        End If
    End Sub
    ''' <summary>
    ''' Reads the locked settings controls and writes one row to allgemein, marked active with '1'.
    ''' Each check box is stored as 1 only when fully checked, so an indeterminate box counts as 0.
    ''' </summary>
    Private Sub CreateSettingsData()
        Dim profilname As String = settings_profilname.Text
        Dim fullscreen As Integer
        If settings_fullscreen.CheckState = CheckState.Checked Then
            fullscreen = 1
        Else
            fullscreen = 0
        End If
        Dim autoupdate As Integer
        If settings_autoupdate.CheckState = CheckState.Checked Then
            autoupdate = 1
        Else
            autoupdate = 0
        End If
        Dim ping As String = settings_ping.Text
        Dim updateurl As String = settings_updateurl.Text
        Dim updatefl As String = settings_updatefileformat.Text
        Dim debugmode As Integer
        If settings_debugmode.CheckState = CheckState.Checked Then
            debugmode = 1
        Else
            debugmode = 0
        End If
        Dim adminpw As String = settings_adminpw.Text
        ' Now.Date has a midnight time part, so the & conversion yields only the date. The long
        ' time string is then appended, and both parts follow the machine's regional format. The
        ' other data methods build modify_date the same way.
        Dim moddate As String = Now.Date & " " & Now.ToLongTimeString

        Dim conn = New SQLiteConnection()
        conn.ConnectionString = "Data Source=data/database/settings.s3db;"
        conn.Open()
        Dim command As SQLiteCommand
        Try
            command = conn.CreateCommand
            ' All user values are bound as parameters rather than joined into the SQL text. The id
            ' is passed as NULL, which leaves its value to the table definition created from
            ' settings_sql.
            command.CommandText = "INSERT INTO allgemein (id, profil_name, fullscreen, auto_update, ping, updateurl, updatefileformat, debug_mode, active, admin_pw, modify_date) VALUES (NULL, @profilname, @fullscreen, @autoupdate, @ping, @updateurl, @updatefl, @debugmode, '1', @adminpw, @moddate)"
            command.Parameters.AddWithValue("@profilname", profilname)
            command.Parameters.AddWithValue("@fullscreen", fullscreen)
            command.Parameters.AddWithValue("@autoupdate", autoupdate)
            command.Parameters.AddWithValue("@ping", ping)
            command.Parameters.AddWithValue("@updateurl", updateurl)
            command.Parameters.AddWithValue("@updatefl", updatefl)
            command.Parameters.AddWithValue("@debugmode", debugmode)
            command.Parameters.AddWithValue("@adminpw", adminpw)
            command.Parameters.AddWithValue("@moddate", moddate)
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()
        conn.Close()
        work_timer.Start()
    End Sub

    ''' <summary>
    ''' Writes one veranstaltung row to the content database from the event fields locked by
    ''' btn_va_save.
    ''' </summary>
    Private Sub CreateContentData()
        Dim name As String = va_name.Text
        Dim ort As String = va_ort.Text
        ' The control's Value is stored as text through implicit conversion to String, so its
        ' format depends on regional settings, as modify_date does.
        Dim datum As String = va_datum.Value
        Dim zusatz As String = va_zusatz.Text
        Dim veranstalter As String = va_veranstalter.Text
        Dim tunierleiter As String = va_tunierleiter.Text
        Dim schiedsrichter As String = va_schiedsrichter.Text
        Dim grafikpfad As String = va_logo.Text
        Dim moddate As String = Now.Date & " " & Now.ToLongTimeString

        Dim conn = New SQLiteConnection()
        conn.ConnectionString = "Data Source=data/database/3dskillboard.s3db;"
        conn.Open()
        ' Optional fields are stored as "-" instead of an empty string. For example, an empty
        ' va_logo gives grafikpfad "-".
        If va_zusatz.Text = "" OrElse zusatz = "" Then
            zusatz = "-"
        End If
        If va_logo.Text = "" OrElse grafikpfad = "" Then
            grafikpfad = "-"
        End If
        Dim command As SQLiteCommand
        Try
            command = conn.CreateCommand
            command.CommandText = "INSERT INTO veranstaltung (id, name, ort, datum, zusatz, veranstalter, tunierleiter, schiedsrichter, grafikpfad, active, modify_date) VALUES (NULL, @name, @ort, @datum, @zusatz, @veranstalter, @tunierleiter, @schiedsrichter, @grafikpfad, '1', @moddate)"
            command.Parameters.AddWithValue("@name", name)
            command.Parameters.AddWithValue("@ort", ort)
            command.Parameters.AddWithValue("@datum", datum)
            command.Parameters.AddWithValue("@zusatz", zusatz)
            command.Parameters.AddWithValue("@veranstalter", veranstalter)
            command.Parameters.AddWithValue("@tunierleiter", tunierleiter)
            command.Parameters.AddWithValue("@schiedsrichter", schiedsrichter)
            command.Parameters.AddWithValue("@grafikpfad", grafikpfad)
            command.Parameters.AddWithValue("@moddate", moddate)
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()
        conn.Close()
        work_timer.Start()
    End Sub

    ''' <summary>
    ''' Inserts one demo person plus laender, bogenklassen and altersklassen rows that use the same
    ''' literal values as the person row ('W', 'Wien', 'Bogenklasse 1', 'Altersklasse 1'). Every row
    ''' carries veranstaltung '1', which ties them to the event row with id 1.
    ''' </summary>
    Private Sub CreateDemoImportData()
        Dim moddate As String = Now.Date & " " & Now.ToLongTimeString

        Dim conn = New SQLiteConnection()
        conn.ConnectionString = "Data Source=data/database/3dskillboard.s3db;"
        conn.Open()

        Dim command As SQLiteCommand
        ' Each insert has its own Try. A failing insert shows its message, and the remaining
        ' inserts still run on the same open connection.
        Try
            command = conn.CreateCommand
            command.CommandText = "INSERT INTO personen (id, vorname, nachname, verein, land, bogenklasse, altersklasse, gruppe, lizenz, gast, aktiv, bezahlt, bezahlt_datum, bezahlt_summe, email, mobile, twenty, eighteen, total, veranstaltung, modify_date) VALUES (NULL, 'Dummy', 'Person1',  'Dummy Verein', 'W-Wien', 'Bogenklasse 1', 'Altersklasse 1', '-', '1', '0', '1', '0', '-', '-', 'dummy@person.net', '+43 (0) 123 45 67 890', '0', '0', '0', '1', @moddate)"
            command.Parameters.AddWithValue("@moddate", moddate)
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()

        Try
            command = conn.CreateCommand
            command.CommandText = "INSERT INTO laender (id, name, kurzzeichen, veranstaltung, modify_date) VALUES (NULL, 'Wien', 'W', '1', @moddate)"
            command.Parameters.AddWithValue("@moddate", moddate)
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()

        Try
            command = conn.CreateCommand
            command.CommandText = "INSERT INTO bogenklassen (id, name, veranstaltung, modify_date) VALUES (NULL, 'Bogenklasse 1', '1', @moddate)"
            command.Parameters.AddWithValue("@moddate", moddate)
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()

        Try
            command = conn.CreateCommand
            command.CommandText = "INSERT INTO altersklassen (id, name, veranstaltung, modify_date) VALUES (NULL, 'Altersklasse 1', '1', @moddate)"
            command.Parameters.AddWithValue("@moddate", moddate)
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        command.Dispose()
        conn.Close()
        work_timer.Start()

    End Sub

    ''' <summary>
    ''' Runs the setup one step at a time. Each tick adds 1 to the bar. At 19, 24, 29, 34, 39 and 49
    ''' it stops the timer, bumps the bar by one and runs a step that restarts the timer when it
    ''' ends. The bump keeps later checks in the same tick from matching. Stopping first keeps ticks
    ''' from advancing the bar while a step, or a message box it shows, is still open. For example,
    ''' the tick reaching 24 sets 25 and runs CreateSettingsTables; the next step starts on the tick
    ''' reaching 29.
    ''' </summary>
    Private Sub work_timer_Tick(sender As Object, e As EventArgs) Handles work_timer.Tick
        creator_progress.Value = creator_progress.Value + 1
        If creator_progress.Value = 19 Then
            creator_info.Text = "Erstelle Settings-Datenbank..."
            creator_progress.Value = 20
            work_timer.Stop()
            CreateSettingsDB()
        End If
        If creator_progress.Value = 24 Then
            creator_info.Text = "Übernehme Einstellungen..."
            creator_progress.Value = 25
            work_timer.Stop()
            CreateSettingsTables()
        End If
        If creator_progress.Value = 29 Then
            creator_info.Text = "Erstelle Content-Datenbank..."
            creator_progress.Value = 30
            work_timer.Stop()
            CreateContentDB()
        End If
        If creator_progress.Value = 34 Then
            creator_info.Text = "Übernehme Einstellungen..."
            creator_progress.Value = 35
            work_timer.Stop()
            CreateContentTables()
        End If
        ' Both data steps come after both table scripts, because the inserts need the tables to
        ' exist. Writing the settings row at 40 and the event row at 50 keeps this order.
        If creator_progress.Value = 39 Then
            creator_info.Text = "Schreibe Daten..."
            creator_progress.Value = 40
            work_timer.Stop()
            CreateSettingsData()
        End If
        If creator_progress.Value = 49 Then
            creator_info.Text = "Schreibe Daten..."
            creator_progress.Value = 50
            work_timer.Stop()
            CreateContentData()
        End If
        ' Without demo import the bar stays at 59 and the timer keeps running, so the sequence
        ' simply continues. With it the bar jumps to 60, and the timer restarts only after
        ' CreateDemoImportData ends. In both cases 70 and 98 are reached by plain ticks.
        If creator_progress.Value = 59 Then
            If va_demoimport.Checked = True Then
                creator_info.Text = "Importiere Demo Content..."
                creator_progress.Value = 60
                work_timer.Stop()
                CreateDemoImportData()
            Else
                creator_info.Text = "Programm wird für die erste verwendung vorbereitet..."
            End If
        End If
        If creator_progress.Value = 70 Then
            creator_info.Text = "Programm wird für die erste verwendung vorbereitet..."
        End If
        ' At 98 the bar is set to 100 and the timer stops for good. btn_wizard_end is then the
        ' only way forward, since the other buttons were hidden when the sequence started.
        If creator_progress.Value = 98 Then
            creator_info.Text = "Fertig!"
            fertigstellung_headline.Text = "Erfolgreich Konfiguriert"
            fertigstellung_text.Text = "Die erste Programmeinrichtung wurde erfolgreich abgeschlossen. Mit Klick auf 'Abschließen' startet das Programm neu."
            creator_progress.Value = 100
            btn_wizard_end.Visible = True
            creator_panel.Visible = False
            work_timer.Stop()

        End If
    End Sub

    ''' <summary>
    ''' Application.Restart shuts down the current instance and starts a new one, so the program
    ''' runs afresh after setup.
    ''' </summary>
    Private Sub btn_wizard_end_Click(sender As Object, e As EventArgs) Handles btn_wizard_end.Click
        Application.Restart()
    End Sub
End Class
