' Manages the active event's setup in a local SQLite database: it deletes and adds the countries,
' bow classes and age classes attached to that event, edits the event's own properties, and lists
' and shows HTML reports. Each database method opens its own connection, works, closes it, then
' resets the entry controls and reloads the matching list through LoadLaender, LoadBogenklassen or
' LoadAltersklassen. The event id is read from adm_active_veranstaltung_id and written into the
' SQL text, while names and dates go in as parameters. Values pass between steps through
' form-level fields such as l_name, b_id, a_name and sModifydate. The report methods fill a list
' from the reports folder beside the executable and point the web browser at the path held in
' report_fileurltxt.
Imports System.IO
Imports System.Data.SQLite

Partial Public Class mainform
    Inherits Form

    ''' <summary>
    ''' Lösche Länder vom Turnier aus Datenbank
    ''' </summary>
    Private Sub DeleteLaender()
        ' The lookup key comes from the ...old labels, while the guard further down checks the
        ' edit boxes va_laender_kurz and va_laender_name. The labels are reset to "-" at the end
        ' of this method.
        l_kurzzeichen = va_laenderkurzzeichenold.Text
        l_name = va_laendernameold.Text
        ' The event id is joined into the WHERE clause as text, not bound, so the query only works
        ' when it holds a plain number.
        sVeranstaltungsID = adm_active_veranstaltung_id.Text
        'Abfrage ID Sektion
        Dim connection1 As SQLiteConnection = New SQLiteConnection()
        connection1.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection1.Open()
        Dim command1 As SQLiteCommand = connection1.CreateCommand()
        ' A row is found only when name, short code and event all match, so the same country can
        ' exist under other events without being touched.
        command1.CommandText = "SELECT id FROM laender WHERE name = @name AND kurzzeichen = @kurzzeichen AND veranstaltung = " & sVeranstaltungsID & ""
        command1.Parameters.AddWithValue("@name", l_name)
        command1.Parameters.AddWithValue("@kurzzeichen", l_kurzzeichen)
        Dim reader1 As SQLiteDataReader = command1.ExecuteReader()
        ' With several matching rows, the id of the last row read is the one deleted. Without a
        ' match the id stays 0 and no row is deleted.
        l_id = 0
        While (reader1.Read())
            ' reader1(0) returns an Object, and the assignment relies on implicit conversion into
            ' l_id.
            l_id = reader1(0)
        End While
        ' Closing this connection also ends the open reader. The delete uses a second connection
        ' opened after this point.
        connection1.Close()
        'Delete Sektion
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' If either edit box is empty, only the error box appears and nothing is deleted. The
        ' reset and reload after the If still run on this path.
        If va_laender_kurz.Text = "" OrElse va_laender_name.Text = "" Then
            MsgBox("ERROR: Es ist kein Land ausgwählt welches gespeichert/geändert werden könnte.")
        Else
            ' Example: short code "AT" and name "Austria" ask about 'AT-Austria'. Answering No
            ' skips the delete without another message.
            If MsgBox("Möchtest du '" & l_kurzzeichen & "-" & l_name & "' wirklich entgültig löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                    ' ExecuteNonQuery's row count is not read, so the success message appears even
                    ' when l_id is 0 and no row matched.
                    sqlcommand.CommandText = "DELETE FROM laender WHERE id = " & l_id & ""
                    sqlcommand.ExecuteNonQuery()
                    MsgBox("Löschvorgang erfolgreich.")
                Catch ex As Exception
                    ' Any exception only shows its message. Control then falls through to the same
                    ' reset as after a success.
                    MsgBox(ex.Message)
                End Try
            End If
        End If

        ' Everything from here runs on every path: after success, a No answer, an error or a
        ' failed guard.
        connection.Close()
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        ' Reloading the list makes the grid match the table after the change.
        LoadLaender()
    End Sub

    ''' <summary>
    ''' Lösche Bogenklassen vom Turnier aus Datenbank
    ''' </summary>
    Private Sub DeleteBogenklassen()
        ' As with countries, the lookup uses the ...old label, while the guard below tests the
        ' edit box va_bogenklassen_name.
        b_name = va_bogenklassennameold.Text
        sVeranstaltungsID = adm_active_veranstaltung_id.Text
        'Abfrage ID Sektion
        Dim connection1 As SQLiteConnection = New SQLiteConnection()
        connection1.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection1.Open()
        Dim command1 As SQLiteCommand = connection1.CreateCommand()
        ' The same lookup as for countries, matched only on name and event. The last matching row
        ' wins, and without a match the id stays 0.
        command1.CommandText = "SELECT id FROM bogenklassen WHERE name = @name AND veranstaltung = " & sVeranstaltungsID & ""
        command1.Parameters.AddWithValue("@name", b_name)
        Dim reader1 As SQLiteDataReader = command1.ExecuteReader()
        b_id = 0
        While (reader1.Read())
            b_id = reader1(0)
        End While
        ' The reader ends with this connection, before the delete connection opens.
        connection1.Close()
        'Delete Sektion
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' An empty edit box stops the delete, but the reset and LoadBogenklassen below still run.
        If va_bogenklassen_name.Text = "" Then
            MsgBox("ERROR: Es ist keine Bogenklasse ausgwählt welches gespeichert/geändert werden könnte.")
        Else
            If MsgBox("Möchtest du '" & b_name & "' wirklich entgültig löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                    ' The id stays 0 when no row matched. The statement then removes nothing, yet
                    ' the success message still follows.
                    sqlcommand.CommandText = "DELETE FROM bogenklassen WHERE id = " & b_id & ""
                    sqlcommand.ExecuteNonQuery()
                    MsgBox("Löschvorgang erfolgreich.")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If

        ' The reset and reload run whether or not a row was deleted, so the selection is always
        ' cleared.
        connection.Close()
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        LoadBogenklassen()
    End Sub

    ''' <summary>
    ''' Lösche Altersklassen vom Turnier aus Datenbank
    ''' </summary>
    Private Sub DeleteAltersklassen()
        ' The name comes from the ...old label. The guard below checks va_altersklassen_name
        ' instead.
        a_name = va_altersklassennameold.Text
        sVeranstaltungsID = adm_active_veranstaltung_id.Text
        'Abfrage ID Sektion
        Dim connection1 As SQLiteConnection = New SQLiteConnection()
        connection1.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection1.Open()
        Dim command1 As SQLiteCommand = connection1.CreateCommand()
        ' Matched on name and event only. With duplicate names, the last row read is deleted;
        ' without a match the id stays 0.
        command1.CommandText = "SELECT id FROM altersklassen WHERE name = @name AND veranstaltung = " & sVeranstaltungsID & ""
        command1.Parameters.AddWithValue("@name", a_name)
        Dim reader1 As SQLiteDataReader = command1.ExecuteReader()
        a_id = 0
        While (reader1.Read())
            a_id = reader1(0)
        End While
        ' Closing here also ends reader1 before the separate delete connection is used.
        connection1.Close()
        'Delete Sektion
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' An empty edit box shows the error only. The reset and LoadAltersklassen still run
        ' afterwards.
        If va_altersklassen_name.Text = "" Then
            MsgBox("ERROR: Es ist keine Altersklasse ausgwählt welches gespeichert/geändert werden könnte.")
        Else
            If MsgBox("Möchtest du '" & a_name & "' wirklich entgültig löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                    ' With a_id still 0, no row matches and the success message is shown anyway.
                    sqlcommand.CommandText = "DELETE FROM altersklassen WHERE id = " & a_id & ""
                    sqlcommand.ExecuteNonQuery()
                    MsgBox("Löschvorgang erfolgreich.")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If

        ' Every outcome leads to this cleanup, so the age-class entry fields are always hidden and
        ' emptied afterwards.
        connection.Close()
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        LoadAltersklassen()
    End Sub

    ''' <summary>
    ''' Land zum Turnier in Datenbank hinzufügen
    ''' </summary>
    Private Sub AddLand()
        ' The values are copied before the emptiness check, so the fields hold the typed text even
        ' when the insert is refused.
        l_name = va_laender_name.Text
        l_kurzzeichen = va_laender_kurz.Text
        ' l_veranstaltung is joined into the VALUES list as text, so it has to be a plain number.
        l_veranstaltung = adm_active_veranstaltung_id.Text
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' Both short code and name are required. If either is missing, no row is written.
        If va_laender_kurz.Text = "" OrElse va_laender_name.Text = "" Then
            MsgBox("ERROR: Ein oder Mehr notwendige Felder sind leer. Eintrag kann nicht gespeichert werden.")
        Else
            Try
                Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                ' The name, short code and date go in as parameters, so quotes in the typed text
                ' do not change the statement.
                sqlcommand.CommandText = "INSERT INTO laender (id, name, kurzzeichen, veranstaltung, modify_date) VALUES (NULL, @name, @kurzzeichen,  " & l_veranstaltung & ", @modify_date)"
                sqlcommand.Parameters.AddWithValue("@name", l_name)
                sqlcommand.Parameters.AddWithValue("@kurzzeichen", l_kurzzeichen)
                ' If(sModifydate, "") binds an empty string when sModifydate is Nothing, so this
                ' call never writes a null modify_date.
                sqlcommand.Parameters.AddWithValue("@modify_date", If(sModifydate, ""))
                sqlcommand.ExecuteNonQuery()
                MsgBox("Land erfolgreich angelegt.")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        connection.Close()
        ' The abort routine runs after a refused or failed insert too, so typed input is always
        ' discarded and the add mode closed.
        AddLandAbort()
        LoadLaender()
    End Sub

    ''' <summary>
    ''' Bogenklasse zum Turnier in Datenbank hinzufügen
    ''' </summary>
    Private Sub AddBogenklasse()
        b_name = va_bogenklassen_name.Text
        ' The event id is placed into the SQL text as-is, not bound like the name.
        b_veranstaltung = adm_active_veranstaltung_id.Text
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' Only the name is required for a bow class.
        If va_bogenklassen_name.Text = "" Then
            MsgBox("ERROR: Ein oder Mehr notwendige Felder sind leer. Eintrag kann nicht gespeichert werden.")
        Else
            Try
                Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                sqlcommand.CommandText = "INSERT INTO bogenklassen (id, name, veranstaltung, modify_date) VALUES (NULL, @name, " & b_veranstaltung & ", @modify_date)"
                sqlcommand.Parameters.AddWithValue("@name", b_name)
                ' A Nothing sModifydate is stored as an empty string.
                sqlcommand.Parameters.AddWithValue("@modify_date", If(sModifydate, ""))
                sqlcommand.ExecuteNonQuery()
                MsgBox("Bogenklasse erfolgreich angelegt.")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        connection.Close()
        ' This runs whatever the outcome above, closing add mode and clearing the field before the
        ' list reloads.
        AddBogenklasseAbort()
        LoadBogenklassen()
    End Sub

    ''' <summary>
    ''' Altersklasse zum Turnier in Datenbank hinzufügen
    ''' </summary>
    Private Sub AddAltersklasse()
        a_name = va_altersklassen_name.Text
        ' The event id goes into the statement text, while the name is a parameter.
        a_veranstaltung = adm_active_veranstaltung_id.Text
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' Only the name is required for an age class.
        If va_altersklassen_name.Text = "" Then
            MsgBox("ERROR: Ein oder Mehr notwendige Felder sind leer. Eintrag kann nicht gespeichert werden.")
        Else
            Try
                Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                sqlcommand.CommandText = "INSERT INTO altersklassen (id, name, veranstaltung, modify_date) VALUES (NULL, @name, " & a_veranstaltung & ", @modify_date)"
                sqlcommand.Parameters.AddWithValue("@name", a_name)
                ' A Nothing sModifydate becomes an empty string.
                sqlcommand.Parameters.AddWithValue("@modify_date", If(sModifydate, ""))
                sqlcommand.ExecuteNonQuery()
                MsgBox("Altersklasse erfolgreich angelegt.")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        connection.Close()
        ' Like the other add methods, cleanup and reload run even when the insert was refused or
        ' failed.
        AddAltersklasseAbort()
        LoadAltersklassen()
    End Sub

    ''' <summary>
    ''' Landhinzufügen-Modus deaktivieren
    ''' </summary>
    Private Sub AddLandAbort()
        ' The three Abort methods share this full reset of the country, bow-class and age-class
        ' fields, so leaving any add mode clears all three sections.
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        ' The add and refresh buttons come back and the three lists are enabled again, so a new
        ' selection or add can start.
        va_btn_addland.Visible = True
        va_btn_addbogenklasse.Visible = True
        va_btn_addaltersklasse.Visible = True
        btn_refresh_laender.Visible = True
        btn_refresh_bogenklassen.Visible = True
        btn_refresh_altersklassen.Visible = True
        va_laenderliste.Enabled = True
        va_bogenklassenliste.Enabled = True
        va_altersklassenliste.Enabled = True
        ' Only these last lines differ between the three Abort methods: each hides its own
        ' add-save, add-abort and color-panel controls.
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        va_btn_laenderaddsave.Visible = False
        va_btn_laenderaddabort.Visible = False
        va_laender_colorpanel.Visible = False
    End Sub

    ''' <summary>
    ''' Bogenklassehinzufügen-Modus deaktivieren
    ''' </summary>
    Private Sub AddBogenklasseAbort()
        ' The same reset as AddLandAbort covers all three sections, not only bow classes.
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        va_btn_addland.Visible = True
        va_btn_addbogenklasse.Visible = True
        va_btn_addaltersklasse.Visible = True
        btn_refresh_laender.Visible = True
        btn_refresh_bogenklassen.Visible = True
        btn_refresh_altersklassen.Visible = True
        va_laenderliste.Enabled = True
        va_bogenklassenliste.Enabled = True
        va_altersklassenliste.Enabled = True
        ' This tail is the part specific to bow classes: their add controls and color panel are
        ' hidden.
        va_bogenklassen_name.Visible = False
        va_btn_bogenklasseaddsave.Visible = False
        va_btn_bogenklasseaddabort.Visible = False
        va_bogenklasse_colorpanel.Visible = False
    End Sub

    ''' <summary>
    ''' Altersklassehinzufügen-Modus deaktivieren
    ''' </summary>
    Private Sub AddAltersklasseAbort()
        ' This is again the shared reset of all three sections.
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        va_btn_addland.Visible = True
        va_btn_addbogenklasse.Visible = True
        va_btn_addaltersklasse.Visible = True
        btn_refresh_laender.Visible = True
        btn_refresh_bogenklassen.Visible = True
        btn_refresh_altersklassen.Visible = True
        va_laenderliste.Enabled = True
        va_bogenklassenliste.Enabled = True
        va_altersklassenliste.Enabled = True
        ' The age-class add controls and color panel are hidden here. That is the only part not
        ' shared with the other Abort methods.
        va_altersklassen_name.Visible = False
        va_btn_altersklasseaddsave.Visible = False
        va_btn_altersklasseaddabort.Visible = False
        va_altersklasse_colorpanel.Visible = False
    End Sub

    ''' <summary>
    ''' Veranstaltungs-Eigenschaftsfelder editieren / bearbeiten
    ''' </summary>
    Private Sub EditVeranstaltung()
        ' The three list panels and the menu are hidden while editing, so the lists cannot be
        ' changed during an edit. EditVeranstaltungAbort reverses each setting made here.
        va_laenderpanel.Visible = False
        va_bogenklassenpanel.Visible = False
        va_altersklassenpanel.Visible = False
        va_menupanel.Visible = False
        va_tuniereditpanel.Visible = True
        ' Seven property fields are unlocked. The id field va_id stays untouched.
        va_name.ReadOnly = False
        va_ort.ReadOnly = False
        va_datum.Enabled = True
        va_zusatz.ReadOnly = False
        va_veranstalter.ReadOnly = False
        va_tunierleiter.ReadOnly = False
        va_schiedsrichter.ReadOnly = False
        va_vaeditcolorpanel.Visible = True
        va_vapanel_headliner.Text = "Veranstaltung bearbeiten"
    End Sub

    ''' <summary>
    ''' Veranstaltungs-Eigenschaftsfelder editieren / bearbeiten abbrechen
    ''' </summary>
    Private Sub EditVeranstaltungAbort()
        ' The adm_active_veranstaltung_* labels act as the saved copy. Restoring from them drops
        ' any unsaved edits in the va_ fields.
        va_id.Text = adm_active_veranstaltung_id.Text
        va_name.Text = adm_active_veranstaltung_name.Text
        va_ort.Text = adm_active_veranstaltung_ort.Text
        ' The date is restored through Text, so it is parsed from the label's string rather than
        ' copied as a date value.
        va_datum.Text = adm_active_veranstaltung_datum.Text
        va_zusatz.Text = adm_active_veranstaltung_zusatz.Text
        va_veranstalter.Text = adm_active_veranstaltung_veranstalter.Text
        va_tunierleiter.Text = adm_active_veranstaltung_tunierleiter.Text
        va_schiedsrichter.Text = adm_active_veranstaltung_schiedsrichter.Text

        ' Each line from here undoes the matching setting made in EditVeranstaltung.
        va_laenderpanel.Visible = True
        va_bogenklassenpanel.Visible = True
        va_altersklassenpanel.Visible = True
        va_menupanel.Visible = True
        va_tuniereditpanel.Visible = False
        va_name.ReadOnly = True
        va_ort.ReadOnly = True
        va_datum.Enabled = False
        va_zusatz.ReadOnly = True
        va_veranstalter.ReadOnly = True
        va_tunierleiter.ReadOnly = True
        va_schiedsrichter.ReadOnly = True
        va_vaeditcolorpanel.Visible = False
        va_vapanel_headliner.Text = "Veranstaltung"
    End Sub

    ''' <summary>
    ''' Veranstaltungs-Eigenschaftsfelder-Änderungen speichern
    ''' </summary>
    Private Sub EditVeranstaltungSave()
        ' This local Integer hides the form-level sVeranstaltungsID. va_id.Text is converted
        ' implicitly, so it must hold a whole number.
        Dim sVeranstaltungsID As Integer = va_id.Text
        v_name = va_name.Text
        v_ort = va_ort.Text
        v_datum = va_datum.Value
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' Zusatz is the only optional field. The other five must be non-empty, or nothing is
        ' written and the edit stays open.
        If va_name.Text = "" OrElse va_ort.Text = "" OrElse va_veranstalter.Text = "" OrElse va_tunierleiter.Text = "" OrElse va_schiedsrichter.Text = "" Then
            MsgBox("ERROR: Ein oder mehrere notwendige Felder sind leer. Änderung kann nicht gespeichert werden.")
        Else
            ' An empty Zusatz is stored as "-", and the box also shows "-" if the update then
            ' fails.
            If va_zusatz.Text = "" Then
                va_zusatz.Text = "-"
            End If
            v_name = va_name.Text
            v_ort = va_ort.Text
            v_datum = va_datum.Value
            v_zusatz = va_zusatz.Text
            v_veranstalter = va_veranstalter.Text
            v_tunierleiter = va_tunierleiter.Text
            v_schiedsrichter = va_schiedsrichter.Text
            ' grafikpfad is set to "-" on every save, whatever was stored before.
            v_grafikpfad = "-"
            Try
                Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                ' Only the id is written into the text. It is the Integer from va_id, so it is
                ' always numeric here.
                sqlcommand.CommandText = "UPDATE veranstaltung SET name = @name, ort = @ort, datum = @datum, zusatz = @zusatz, veranstalter = @veranstalter, tunierleiter = @tunierleiter, schiedsrichter = @schiedsrichter, grafikpfad = @grafikpfad, modify_date = @modify_date WHERE id = " & sVeranstaltungsID & ""
                sqlcommand.Parameters.AddWithValue("@name", v_name)
                sqlcommand.Parameters.AddWithValue("@ort", v_ort)
                sqlcommand.Parameters.AddWithValue("@datum", v_datum)
                sqlcommand.Parameters.AddWithValue("@zusatz", v_zusatz)
                sqlcommand.Parameters.AddWithValue("@veranstalter", v_veranstalter)
                sqlcommand.Parameters.AddWithValue("@tunierleiter", v_tunierleiter)
                sqlcommand.Parameters.AddWithValue("@schiedsrichter", v_schiedsrichter)
                sqlcommand.Parameters.AddWithValue("@grafikpfad", v_grafikpfad)
                ' As in the add methods, a Nothing sModifydate is stored as an empty string.
                sqlcommand.Parameters.AddWithValue("@modify_date", If(sModifydate, ""))
                sqlcommand.ExecuteNonQuery()
                MsgBox("Veranstaltung erfolgreich aktuallisiert. Applikation wird neugestartet....")
                ' Only a successful update restarts; the new instance shows what is stored.
                Application.Restart()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        ' This close is reached after a validation error or a failed update.
        connection.Close()
    End Sub

    ''' <summary>
    ''' Report- Auswertungsliste laden
    ''' </summary>
    Private Sub ReportLoadAll()
        'Auswertungsdateien listen
        Dim sModulePath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        ' The folder is taken from the executable's location, not the working directory. Only
        ' top-level .html files are listed.
        report_auswertungliste.Items.Clear()
        Dim fiListfiles As System.IO.FileInfo()
        Dim diReportsDir As System.IO.DirectoryInfo
        diReportsDir = New IO.DirectoryInfo(sModulePath & "\reports")
        ' GetFiles gives no guaranteed order, so the list follows the file system's order.
        fiListfiles = diReportsDir.GetFiles("*.html", SearchOption.TopDirectoryOnly)
        ' The list holds FileInfo objects, not strings, so code that reads the selected item gets
        ' a FileInfo.
        report_auswertungliste.Items.AddRange(fiListfiles)
    End Sub

    ''' <summary>
    '''  Report- Auswertungsliste refreshen, ohne Dokumen öffnen
    ''' </summary>
    Private Sub ReportRefreshListe()
        'Auswertungsdateien listen
        Dim sModulePath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        ' The files are listed the same way as in ReportLoadAll, from the reports folder beside
        ' the executable.
        report_auswertungliste.Items.Clear()
        Dim fiListfiles As System.IO.FileInfo()
        Dim diReportsDir As System.IO.DirectoryInfo
        diReportsDir = New IO.DirectoryInfo(sModulePath & "\reports")
        fiListfiles = diReportsDir.GetFiles("*.html", SearchOption.TopDirectoryOnly)
        report_auswertungliste.Items.AddRange(fiListfiles)
        ' The print and save buttons are hidden and the path box cleared, so they come back only
        ' after ReportLoadAnzeige or ReportRefreshAnzeige sees a path again.
        report_btn_print.Hide()
        report_btn_savepdf.Hide()
        report_btn_saveword.Hide()
        report_fileurltxt.Clear()
        ' The browser shows a blank page until another report is opened.
        report_webbrowser.Navigate("about:blank")
    End Sub

    ''' <summary>
    '''  Report- Auswertung anzeigen, mit Dokumen öffnen
    ''' </summary>
    Private Sub ReportLoadAnzeige()
        ' The browser goes blank first, so an empty path leaves no old report on screen.
        report_webbrowser.Navigate("about:blank")
        Dim sFileurl As String
        sFileurl = report_fileurltxt.Text
        ' With an empty path, only the blank page remains, and the three buttons keep whatever
        ' visibility they had.
        If Not report_fileurltxt.Text = "" Then
            report_webbrowser.Navigate(sFileurl)
            ' The print and save buttons are shown only once a path has been navigated to.
            report_btn_print.Show()
            report_btn_savepdf.Show()
            report_btn_saveword.Show()
        End If

    End Sub

    ''' <summary>
    '''  Report- Auswertungsliste refreshen, mit Dokumen öffnen
    ''' </summary>
    Private Sub ReportRefreshAnzeige()
        ' This body matches ReportLoadAnzeige: the browser is blanked, then the path in
        ' report_fileurltxt is loaded when it is not empty.
        report_webbrowser.Navigate("about:blank")
        Dim sFileurl As String
        sFileurl = report_fileurltxt.Text
        ' An empty box leaves the page blank and the buttons unchanged.
        If Not report_fileurltxt.Text = "" Then
            report_webbrowser.Navigate(sFileurl)
            report_btn_print.Show()
            report_btn_savepdf.Show()
            report_btn_saveword.Show()
        End If

    End Sub

End Class
