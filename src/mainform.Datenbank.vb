Imports System.Data.SQLite

Partial Public Class mainform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Alle Veranstaltungen aus Datenbank laden ("id;name")
    ''' </summary>
    Private Sub SelectAlleVeranstaltung()
        ' Clearing first makes each call rebuild the list instead of adding to it, so repeated
        ' loads do not duplicate events.
        adm_alleveranstaltungen_liste.Items.Clear()
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = "SELECT id, name FROM veranstaltung"
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While (reader.Read())
            ' Each item is "id;name", and consumers split it on ";". A name that itself contains
            ' ";" would therefore add an extra field.
            adm_alleveranstaltungen_liste.Items.Add(String.Format("{0};{1}", reader(0), reader(1)))
        End While
        connection.Close()
    End Sub

    ''' <summary>
    ''' Aktive Veranstaltung aus Datenbank laden und in Admin-, Veranstaltungs- und Dashboardfelder schreiben
    ''' </summary>
    Private Sub SelectAktiveVeranstaltung()
        ' The list is cleared and then gets one entry per row whose active column is 1.
        adm_aktiveveranstaltung_liste.Items.Clear()
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        ' The reads below take the columns by index 0 to 10 in this SELECT order, so adding or
        ' reordering columns shifts every v_ assignment.
        command.CommandText = "SELECT id, name, ort, datum, zusatz, veranstalter, tunierleiter, schiedsrichter, grafikpfad, active, modify_date FROM veranstaltung WHERE active = 1"
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' If several rows are active, each one is added to the list, but the v_ fields end up
        ' holding the last row read. If none is active, the loop does not run and the v_ fields
        ' keep whatever they held before, and those values are copied into the controls below.
        While (reader.Read())
            v_id = reader(0)
            v_name = reader(1).ToString
            v_ort = reader(2).ToString
            v_datum = reader(3).ToString
            v_zusatz = reader(4).ToString
            v_veranstalter = reader(5).ToString
            v_tunierleiter = reader(6).ToString
            v_schiedsrichter = reader(7).ToString
            v_grafikpfad = reader(8).ToString
            v_active = reader(9).ToString
            v_modify_date = reader(10).ToString
            ' The fields are joined in SELECT order, so a consumer splitting on ";" finds the id
            ' at index 0 and modify_date at index 10.
            adm_aktiveveranstaltung_liste.Items.Add(String.Join(";", v_id, v_name, v_ort, v_datum, v_zusatz, v_veranstalter, v_tunierleiter, v_schiedsrichter, v_grafikpfad, v_active, v_modify_date))
        End While
        connection.Close()

        ' SelectLaender, SelectBogenklassen, SelectAltersklassen, SelectPersonen, PersonenTabelle
        ' and StammdatenID all filter by sVeranstaltungsID. That is why mainform_Load calls this
        ' method before any of them.
        sVeranstaltungsID = v_id
        adm_active_veranstaltung_id.Text = v_id
        adm_active_veranstaltung_name.Text = v_name
        adm_active_veranstaltung_ort.Text = v_ort
        adm_active_veranstaltung_zusatz.Text = v_zusatz
        adm_active_veranstaltung_veranstalter.Text = v_veranstalter
        adm_active_veranstaltung_tunierleiter.Text = v_tunierleiter
        adm_active_veranstaltung_schiedsrichter.Text = v_schiedsrichter
        adm_active_veranstaltung_grafikpfad.Text = v_grafikpfad
        adm_active_veranstaltung_modifydate.Text = v_modify_date

        va_id.Text = v_id
        va_name.Text = v_name
        va_ort.Text = v_ort
        ' IsDate guards CDate. An empty or unparsable stored date leaves va_datum at its previous
        ' value instead of throwing.
        If IsDate(v_datum) Then
            va_datum.Value = CDate(v_datum)
        End If
        'EditVeranstaltungAbort gibt diesen Text an va_datum zurück, darum im langen Datumsformat, das dessen Text liest
        adm_active_veranstaltung_datum.Text = va_datum.Value.ToLongDateString()
        va_zusatz.Text = v_zusatz
        va_veranstalter.Text = v_veranstalter
        va_tunierleiter.Text = v_tunierleiter
        va_schiedsrichter.Text = v_schiedsrichter

        dash_va_name.Text = v_name
        dash_va_ort.Text = v_ort
        ' Only the text before the first space is shown, so a stored date followed by a time shows
        ' just the date. Split on an empty string still returns one empty element, so index 0
        ' always exists.
        dash_va_datum.Text = Split(v_datum, " ")(0)
        dash_va_veranstalter.Text = v_veranstalter
        dash_va_tunierleiter.Text = v_tunierleiter
        dash_va_schiedsrichter.Text = v_schiedsrichter
    End Sub

    ''' <summary>
    ''' Länder der aktiven Veranstaltung in Admin-Liste laden
    ''' </summary>
    Private Sub SelectLaender()
        ' The Admin list is rebuilt for the event in sVeranstaltungsID, so
        ' SelectAktiveVeranstaltung must have set that value first.
        adm_laender_liste.Items.Clear()
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = "SELECT id, name, kurzzeichen, veranstaltung, modify_date FROM laender WHERE veranstaltung = @veranstaltung"
        command.Parameters.AddWithValue("@veranstaltung", sVeranstaltungsID)
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While (reader.Read())
            l_id = reader(0)
            l_name = reader(1).ToString
            l_kurzzeichen = reader(2).ToString
            l_veranstaltung = reader(3)
            l_modify_date = reader(4).ToString
            ' The item layout is id;name;kurzzeichen;veranstaltung;modify_date, in SELECT order.
            adm_laender_liste.Items.Add(String.Join(";", l_id, l_name, l_kurzzeichen, l_veranstaltung, l_modify_date))
        End While
        connection.Close()
    End Sub

    ''' <summary>
    ''' Bogenklassen der aktiven Veranstaltung in Admin-Liste laden
    ''' </summary>
    Private Sub SelectBogenklassen()
        ' This works like SelectLaender, with four fields per item:
        ' id;name;veranstaltung;modify_date.
        adm_bogenklassen_liste.Items.Clear()
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = "SELECT id, name, veranstaltung, modify_date FROM bogenklassen WHERE veranstaltung = @veranstaltung"
        command.Parameters.AddWithValue("@veranstaltung", sVeranstaltungsID)
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While (reader.Read())
            b_id = reader(0)
            b_name = reader(1).ToString
            b_veranstaltung = reader(2)
            b_modify_date = reader(3).ToString
            adm_bogenklassen_liste.Items.Add(String.Join(";", b_id, b_name, b_veranstaltung, b_modify_date))
        End While
        connection.Close()
    End Sub

    ''' <summary>
    ''' Altersklassen der aktiven Veranstaltung in Admin-Liste laden
    ''' </summary>
    Private Sub SelectAltersklassen()
        ' This works like SelectBogenklassen for the altersklassen table, with the same four-field
        ' item layout.
        adm_altersklassen_liste.Items.Clear()
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = "SELECT id, name, veranstaltung, modify_date FROM altersklassen WHERE veranstaltung = @veranstaltung"
        command.Parameters.AddWithValue("@veranstaltung", sVeranstaltungsID)
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While (reader.Read())
            a_id = reader(0)
            a_name = reader(1).ToString
            a_veranstaltung = reader(2)
            a_modify_date = reader(3).ToString
            adm_altersklassen_liste.Items.Add(String.Join(";", a_id, a_name, a_veranstaltung, a_modify_date))
        End While
        connection.Close()
    End Sub

    ''' <summary>
    ''' Personen der aktiven Veranstaltung in Admin-Liste laden, aktive Teilnehmer und Gäste zählen
    ''' </summary>
    Private Sub SelectPersonen()
        ' Both counters start at 0 on each call, so the dashboard totals describe only the rows
        ' read here.
        adm_personen_liste.Items.Clear()
        Dim iAktive As Integer = 0
        Dim iGaeste As Integer = 0
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = "SELECT id, vorname, nachname, verein, land, bogenklasse, altersklasse, gast, aktiv FROM personen WHERE veranstaltung = @veranstaltung"
        command.Parameters.AddWithValue("@veranstaltung", sVeranstaltungsID)
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While (reader.Read())
            p_id = reader(0)
            p_vorname = reader(1).ToString
            p_nachname = reader(2).ToString
            p_verein = reader(3).ToString
            p_land = reader(4).ToString
            p_bogenklasse = reader(5).ToString
            p_altersklasse = reader(6).ToString
            ' Val reads the leading number of the text. An empty or NULL column becomes 0, and "1"
            ' becomes 1. Only the exact value 1 is counted below.
            p_gast = Val(reader(7).ToString)
            p_aktiv = Val(reader(8).ToString)
            ' The two counts are independent, so a person who is both active and a guest is
            ' counted in both totals.
            If p_aktiv = 1 Then iAktive = iAktive + 1
            If p_gast = 1 Then iGaeste = iGaeste + 1
            ' Field 1 is vorname and field 2 is nachname. AddAutoCompletePersonSearch joins fields
            ' 2 and 1, so its entries read "nachname vorname". The gast and aktiv flags are
            ' counted but not stored in the item.
            adm_personen_liste.Items.Add(String.Join(";", p_id, p_vorname, p_nachname, p_verein, p_land, p_bogenklasse, p_altersklasse))
        End While
        connection.Close()
        ' The Integer counts are converted implicitly to text for the labels.
        dash_va_aktiveteilnehmer.Text = iAktive
        dash_va_gäste.Text = iGaeste
    End Sub

    ''' <summary>
    ''' Liest die Personen der aktiven Veranstaltung mit den angegebenen Spalten in eine Tabelle
    ''' </summary>
    Private Function PersonenTabelle(sSpalten As String) As DataTable
        ' sSpalten is pasted into the SQL text unchanged, so it must be a valid column list. The
        ' callers pass "*" or a fixed list, and only the event ID is bound as a parameter.
        Dim table As New DataTable
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = "SELECT " & sSpalten & " FROM personen WHERE veranstaltung = @veranstaltung"
        command.Parameters.AddWithValue("@veranstaltung", sVeranstaltungsID)
        ' Load reads every row into the table before the connection closes. The returned table no
        ' longer depends on the connection and can be bound to a grid afterwards.
        table.Load(command.ExecuteReader())
        connection.Close()
        Return table
    End Function

    ''' <summary>
    ''' Teilnehmer der aktiven Veranstaltung in Datagrid und Personenlisten laden
    ''' </summary>
    Private Sub LoadTeilnehmer()
        ' With "*", the table holds every personen column, including vorname and nachname, which
        ' are read below by name.
        Dim table As DataTable = PersonenTabelle("*")
        teilnehmer_datagrid.DataSource = table
        ' Both lists are cleared before they are refilled. PersonAdd, PersonSave and PersonDelete
        ' call this method afterwards, so it must replace the list contents rather than add to
        ' them.
        dahsboard_personen_liste.Items.Clear()
        teilnehmer_personenliste.Items.Clear()
        For Each row As DataRow In table.Rows
            ' These entries read "vorname nachname", the reverse of the autocomplete entries built
            ' from adm_personen_liste.
            dahsboard_personen_liste.Items.Add(row("vorname") & " " & row("nachname"))
            teilnehmer_personenliste.Items.Add(row("vorname") & " " & row("nachname"))
        Next
    End Sub

    ''' <summary>
    ''' Liest Einträge einer Stammdatentabelle der aktiven Veranstaltung
    ''' </summary>
    Private Function StammdatenListe(sSelect As String) As List(Of String)
        ' Only the first column of each row is kept, as text, so each caller's SELECT must put the
        ' wanted value first.
        Dim liste As New List(Of String)
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = sSelect
        ' The event filter comes from adm_active_veranstaltung_id.Text. SelectAktiveVeranstaltung
        ' fills that field from the same v_id it puts into sVeranstaltungsID.
        command.Parameters.AddWithValue("@veranstaltung", adm_active_veranstaltung_id.Text)
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While (reader.Read())
            liste.Add(reader(0).ToString)
        End While
        connection.Close()
        Return liste
    End Function

    ''' <summary>
    ''' Länder der aktiven Veranstaltung in Veranstaltungsliste und Personenauswahl laden
    ''' </summary>
    Private Sub LoadLaender()
        ' SQLite's || operator joins the short code and the name with a hyphen, so "AB" and "Nord"
        ' give "AB-Nord". If either part is NULL, the whole value is NULL, and ToString turns it
        ' into an empty string.
        Dim liste = StammdatenListe("SELECT kurzzeichen || '-' || name FROM laender WHERE veranstaltung = @veranstaltung")
        va_laenderliste.Items.Clear()
        person_land.Items.Clear()
        ' Both controls receive the same strings and are cleared first, so they stay in step after
        ' every reload.
        va_laenderliste.Items.AddRange(liste.ToArray)
        person_land.Items.AddRange(liste.ToArray)
    End Sub

    ''' <summary>
    ''' Bogenklassen der aktiven Veranstaltung in Veranstaltungsliste und Personenauswahl laden
    ''' </summary>
    Private Sub LoadBogenklassen()
        Dim liste = StammdatenListe("SELECT name FROM bogenklassen WHERE veranstaltung = @veranstaltung")
        va_bogenklassenliste.Items.Clear()
        person_bogenklasse.Items.Clear()
        va_bogenklassenliste.Items.AddRange(liste.ToArray)
        person_bogenklasse.Items.AddRange(liste.ToArray)
    End Sub

    ''' <summary>
    ''' Altersklassen der aktiven Veranstaltung in Veranstaltungsliste und Personenauswahl laden
    ''' </summary>
    Private Sub LoadAltersklassen()
        Dim liste = StammdatenListe("SELECT name FROM altersklassen WHERE veranstaltung = @veranstaltung")
        va_altersklassenliste.Items.Clear()
        person_altersklasse.Items.Clear()
        va_altersklassenliste.Items.AddRange(liste.ToArray)
        person_altersklasse.Items.AddRange(liste.ToArray)
    End Sub

    ''' <summary>
    ''' Skillboard mit den Teilnehmern der aktiven Veranstaltung füllen, nur die Wertungen sind editierbar
    ''' </summary>
    Private Sub LoadSkillboard()
        ' The label reads "0" while DataSource and the column settings change, and "1" once they
        ' are done. This marks the window in which the grid is being rebound.
        skillboard_initiator_value.Text = "0"
        skillboard.DataSource = PersonenTabelle("id, vorname, nachname, bogenklasse, altersklasse, twenty, eighteen, total")
        For Each column As DataGridViewColumn In skillboard.Columns
            ' Each column's ReadOnly is the negation of a name test. For id the test is False, so
            ' ReadOnly is True, and only twenty, eighteen and total stay editable.
            column.ReadOnly = Not (column.Name = "twenty" OrElse column.Name = "eighteen" OrElse column.Name = "total")
        Next
        skillboard_initiator_value.Text = "1"
    End Sub

    ''' <summary>
    ''' Schreibt die Wertungen einer Skillboard-Zeile zur Person
    ''' </summary>
    Private Sub SkillboardZeileSpeichern(connection As SQLiteConnection, row As DataGridViewRow)
        ' The caller owns the open connection. This lets SkillboardUpdateAll send every row over a
        ' single connection.
        Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
        sqlcommand.CommandText = "UPDATE personen SET twenty = @twenty, eighteen = @eighteen, total = @total WHERE id = @id"
        ' A DBNull cell's ToString is empty and Val turns it into 0, so "12" is stored as 12 and
        ' an empty cell as 0. A cell whose Value is Nothing throws here, and the caller's Catch
        ' handles it.
        sqlcommand.Parameters.AddWithValue("@twenty", Val(row.Cells("twenty").Value.ToString))
        sqlcommand.Parameters.AddWithValue("@eighteen", Val(row.Cells("eighteen").Value.ToString))
        ' total is stored as entered and is not computed from twenty and eighteen.
        sqlcommand.Parameters.AddWithValue("@total", Val(row.Cells("total").Value.ToString))
        sqlcommand.Parameters.AddWithValue("@id", row.Cells("id").Value)
        sqlcommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Geänderte Skillboard-Zeile in Datenbank speichern
    ''' </summary>
    Private Sub SkillboardUpdate()
        ' Without a current row, for example on an empty grid, the method returns before any
        ' connection is opened.
        If skillboard.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        ' The Catch shows the error and does not rethrow, so the Close below runs after a failure
        ' as well.
        Try
            SkillboardZeileSpeichern(connection, skillboard.CurrentRow)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connection.Close()
    End Sub

    ''' <summary>
    ''' Alle Skillboard-Zeilen in Datenbank speichern
    ''' </summary>
    Private Sub SkillboardUpdateAll()
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Try
            ' The grid's placeholder row for new entries has no id, and IsNewRow skips it.
            For Each row As DataGridViewRow In skillboard.Rows
                If Not row.IsNewRow Then
                    SkillboardZeileSpeichern(connection, row)
                End If
            Next
            ' The success message appears only after every row is written. If one row throws, the
            ' loop stops there, and the rows before it have already been updated, because each
            ' UPDATE runs on its own.
            MsgBox("Skillboard erfolgreich gespeichert.")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connection.Close()
    End Sub

    ''' <summary>
    ''' Teilnehmerformular leeren und Bearbeiten-/Hinzufügen-Modus beenden
    ''' </summary>
    Private Sub PersonChangeFormClear()
        ' Clearing every input first means a following add or edit starts from empty fields rather
        ' than from the last person shown.
        person_id.Clear()
        person_vorname.Clear()
        person_nachname.Clear()
        person_verein.Clear()
        person_land.Text = ""
        person_bogenklasse.Text = ""
        person_altersklasse.Text = ""
        person_gruppe.Clear()
        person_email.Clear()
        person_mobile.Clear()
        person_lizenz.CheckState = CheckState.Unchecked
        person_gast.CheckState = CheckState.Unchecked
        person_aktiv.CheckState = CheckState.Unchecked
        person_bezahlt.CheckState = CheckState.Unchecked
        ' The payment date picker goes back to today, not to an empty value.
        person_bezahltam.Value = Date.Today
        person_bezahltsumme.Clear()
        person_20.Clear()
        person_18.Clear()
        person_total.Clear()
        person_veranstaltungid.Clear()
        person_veranstaltungname.Clear()
        person_modifydate.Clear()

        teilnehmer_bearbeitungsmode_colorpanel.Visible = False
        ' The color is reset to orange whenever the form is cleared, so each new mode starts from
        ' this color.
        teilnehmer_bearbeitungsmode_colorpanel.BackColor = Color.Orange
        teilnehmer_editmenupanel.Visible = False
        teilnehmer_newmenupanel.Visible = False
        teilnehmer_bearbeitenpanel.Visible = False
        person_bezahlungspanel.Visible = False
        person_endedit.Visible = False
        lbl_teilnehmer_headliner.Text = "Teilnehmer bearbeiten"

        ' This uses the same height formula as mainform_Load: the menu panel plus the person panel
        ' plus a 19 px gap.
        teilnehmer_verwaltungspanel.Height = teilnehmer_menupanel.Height + teilnehmer_personenpanel.Height + 19
        teilnehmer_verwaltungspanel.Location = New Point(334, 15)
        teilnehmer_verwaltungspanel.Visible = True
        teilnehmer_btn_add.Visible = True
        teilnehmer_addlable.Visible = True
        teilnehmer_btn_change.Visible = True
        teilnehmer_changelable.Visible = True
        teilnehmer_btn_import.Visible = True
        teilnehmer_importlable.Visible = True
        teilnehmer_btn_export.Visible = True
        teilnehmer_exportlable.Visible = True
    End Sub

    ''' <summary>
    ''' Übernimmt die Felder des Teilnehmerformulars in die p_ Variablen; False wenn ein Pflichtfeld leer ist
    ''' </summary>
    Private Function PersonFelderLesen() As Boolean
        ' The check runs before any assignment, so on False the p_ fields keep their previous
        ' values and nothing is written.
        If person_vorname.Text = "" OrElse person_nachname.Text = "" OrElse person_verein.Text = "" OrElse person_land.Text = "" OrElse person_bogenklasse.Text = "" OrElse person_altersklasse.Text = "" Then
            MsgBox("ERROR: Ein oder Mehr notwendige Felder sind leer. Eintrag kann nicht gespeichert werden.")
            Return False
        End If
        p_vorname = person_vorname.Text
        p_nachname = person_nachname.Text
        p_verein = person_verein.Text
        p_land = person_land.Text
        p_bogenklasse = person_bogenklasse.Text
        p_altersklasse = person_altersklasse.Text
        ' Empty optional fields are stored as "-" rather than as empty text.
        p_gruppe = If(person_gruppe.Text = "", "-", person_gruppe.Text)
        p_lizenz = If(person_lizenz.Checked, 1, 0)
        p_gast = If(person_gast.Checked, 1, 0)
        p_aktiv = If(person_aktiv.Checked, 1, 0)
        p_bezahlt = If(person_bezahlt.Checked, 1, 0)
        ' Both payment fields are reset to "-" first, so an unpaid person is always saved with "-"
        ' even if the form still shows a date or a sum.
        p_bezahlt_datum = "-"
        p_bezahlt_summe = "-"
        If p_bezahlt = 1 Then
            ' This takes the picker's displayed text, so its format follows the control's
            ' settings.
            p_bezahlt_datum = person_bezahltam.Text
            p_bezahlt_summe = If(person_bezahltsumme.Text = "", "-", person_bezahltsumme.Text)
        End If
        p_email = If(person_email.Text = "", "-", person_email.Text)
        p_mobile = If(person_mobile.Text = "", "-", person_mobile.Text)
        ' Val turns "" into 0 and reads only the leading number, so "12abc" gives 12.
        p_twenty = Val(person_20.Text)
        p_eighteen = Val(person_18.Text)
        p_total = Val(person_total.Text)
        ' The event comes from the form field, not from sVeranstaltungsID. An empty field gives 0.
        p_veranstaltung = Val(person_veranstaltungid.Text)
        ' Today's date and the current long time are joined with a space. Both are converted using
        ' the current culture.
        p_modify_date = Now.Date & " " & Now.ToLongTimeString
        Return True
    End Function

    ''' <summary>
    ''' Bindet die p_ Variablen als Parameter an einen INSERT oder UPDATE der Personentabelle
    ''' </summary>
    Private Sub PersonParameter(sqlcommand As SQLiteCommand)
        ' These 20 names must match the placeholders in the INSERT of PersonAdd and the UPDATE of
        ' PersonSave, and both statements use all of them. PersonSave adds @id separately.
        sqlcommand.Parameters.AddWithValue("@vorname", p_vorname)
        sqlcommand.Parameters.AddWithValue("@nachname", p_nachname)
        sqlcommand.Parameters.AddWithValue("@verein", p_verein)
        sqlcommand.Parameters.AddWithValue("@land", p_land)
        sqlcommand.Parameters.AddWithValue("@bogenklasse", p_bogenklasse)
        sqlcommand.Parameters.AddWithValue("@altersklasse", p_altersklasse)
        sqlcommand.Parameters.AddWithValue("@gruppe", p_gruppe)
        sqlcommand.Parameters.AddWithValue("@lizenz", p_lizenz)
        sqlcommand.Parameters.AddWithValue("@gast", p_gast)
        sqlcommand.Parameters.AddWithValue("@aktiv", p_aktiv)
        sqlcommand.Parameters.AddWithValue("@bezahlt", p_bezahlt)
        sqlcommand.Parameters.AddWithValue("@bezahlt_datum", p_bezahlt_datum)
        sqlcommand.Parameters.AddWithValue("@bezahlt_summe", p_bezahlt_summe)
        sqlcommand.Parameters.AddWithValue("@email", p_email)
        sqlcommand.Parameters.AddWithValue("@mobile", p_mobile)
        sqlcommand.Parameters.AddWithValue("@twenty", p_twenty)
        sqlcommand.Parameters.AddWithValue("@eighteen", p_eighteen)
        sqlcommand.Parameters.AddWithValue("@total", p_total)
        sqlcommand.Parameters.AddWithValue("@veranstaltung", p_veranstaltung)
        sqlcommand.Parameters.AddWithValue("@modify_date", p_modify_date)
    End Sub

    ''' <summary>
    ''' Neuen Teilnehmer zur Veranstaltung in Datenbank hinzufügen
    ''' </summary>
    Private Sub PersonAdd()
        ' Validation runs before the connection opens, so a missing required field writes nothing
        ' and leaves the form filled in.
        If Not PersonFelderLesen() Then
            Exit Sub
        End If
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Try
            Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
            sqlcommand.CommandText = "INSERT INTO personen (id, vorname, nachname, verein, land, bogenklasse, altersklasse, gruppe, lizenz, gast, aktiv, bezahlt, bezahlt_datum, bezahlt_summe, email, mobile, twenty, eighteen, total, veranstaltung, modify_date) VALUES (NULL, @vorname, @nachname, @verein, @land, @bogenklasse, @altersklasse, @gruppe, @lizenz, @gast, @aktiv, @bezahlt, @bezahlt_datum, @bezahlt_summe, @email, @mobile, @twenty, @eighteen, @total, @veranstaltung, @modify_date)"
            PersonParameter(sqlcommand)
            sqlcommand.ExecuteNonQuery()
            MsgBox("Teilnehmer erfolgreich angelegt.")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connection.Close()
        ' The form is cleared and the list reloaded whether or not the insert succeeded.
        PersonChangeFormClear()
        LoadTeilnehmer()
    End Sub

    ''' <summary>
    ''' Änderungen am Teilnehmer in Datenbank speichern
    ''' </summary>
    Private Sub PersonSave()
        If Not PersonFelderLesen() Then
            Exit Sub
        End If
        ' Val turns an empty id field into 0.
        p_id = Val(person_id.Text)
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Try
            Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
            sqlcommand.CommandText = "UPDATE personen SET vorname = @vorname, nachname = @nachname, verein = @verein, land = @land, bogenklasse = @bogenklasse, altersklasse = @altersklasse, gruppe = @gruppe, lizenz = @lizenz, gast = @gast, aktiv = @aktiv, bezahlt = @bezahlt, bezahlt_datum = @bezahlt_datum, bezahlt_summe = @bezahlt_summe, email = @email, mobile = @mobile, twenty = @twenty, eighteen = @eighteen, total = @total, veranstaltung = @veranstaltung, modify_date = @modify_date WHERE id = @id"
            PersonParameter(sqlcommand)
            sqlcommand.Parameters.AddWithValue("@id", p_id)
            sqlcommand.ExecuteNonQuery()
            MsgBox("Teilnehmer erfolgreich gespeichert.")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connection.Close()
        PersonChangeFormClear()
        LoadTeilnehmer()
    End Sub

    ''' <summary>
    ''' Teilnehmer aus Datenbank löschen
    ''' </summary>
    Private Sub PersonDelete()
        p_id = Val(person_id.Text)
        ' Only a Yes answer deletes the person. Either answer still clears the form and reloads
        ' the list below.
        If MsgBox("Möchtest du '" & person_vorname.Text & " " & person_nachname.Text & "' wirklich entgültig löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim connection As SQLiteConnection = New SQLiteConnection
            connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
            connection.Open()
            Try
                Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
                sqlcommand.CommandText = "DELETE FROM personen WHERE id = @id"
                sqlcommand.Parameters.AddWithValue("@id", p_id)
                sqlcommand.ExecuteNonQuery()
                MsgBox("Löschvorgang erfolgreich.")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            connection.Close()
        End If
        PersonChangeFormClear()
        LoadTeilnehmer()
    End Sub

    ''' <summary>
    ''' Sucht die id eines Stammdateneintrags der aktiven Veranstaltung; der letzte Treffer zählt
    ''' </summary>
    Private Function StammdatenID(sSelect As String, sName As String, Optional sKurzzeichen As String = "") As Integer
        ' id starts at 0, and that value is returned when no row matches.
        Dim id As Integer = 0
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Dim command As SQLiteCommand = connection.CreateCommand()
        command.CommandText = sSelect
        command.Parameters.AddWithValue("@name", sName)
        command.Parameters.AddWithValue("@kurzzeichen", sKurzzeichen)
        command.Parameters.AddWithValue("@veranstaltung", sVeranstaltungsID)
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While (reader.Read())
            ' Each matching row overwrites id, and the value is converted implicitly to Integer.
            id = reader(0)
        End While
        connection.Close()
        Return id
    End Function

    ''' <summary>
    ''' Führt die Änderung eines Stammdateneintrags aus und meldet das Ergebnis
    ''' </summary>
    Private Sub StammdatenAendern(sUpdate As String, iId As Integer, sName As String, sKurzzeichen As String, sMeldung As String)
        Dim connection As SQLiteConnection = New SQLiteConnection
        connection.ConnectionString = "Data Source=" & "data/database/3dskillboard.s3db" & ";"
        connection.Open()
        Try
            Dim sqlcommand As SQLiteCommand = connection.CreateCommand()
            sqlcommand.CommandText = sUpdate
            sqlcommand.Parameters.AddWithValue("@name", sName)
            sqlcommand.Parameters.AddWithValue("@kurzzeichen", sKurzzeichen)
            ' modify_date uses the same date-and-time format as PersonFelderLesen.
            sqlcommand.Parameters.AddWithValue("@modify_date", Now.Date & " " & Now.ToLongTimeString)
            sqlcommand.Parameters.AddWithValue("@id", iId)
            sqlcommand.ExecuteNonQuery()
            ' The message is shown after ExecuteNonQuery without checking how many rows changed,
            ' so it also appears when no row had that id.
            MsgBox(sMeldung)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connection.Close()
    End Sub

    ''' <summary>
    ''' Geändertes Land der Veranstaltung in Datenbank speichern
    ''' </summary>
    Private Sub SaveLaender()
        ' The event ID is reset from the Admin field before the lookup, so StammdatenID filters by
        ' the event shown there.
        sVeranstaltungsID = adm_active_veranstaltung_id.Text
        ' The row is found by its previous name and short code, taken from the *old fields, while
        ' the new values come from va_laender_kurz and va_laender_name. The lookup runs even when
        ' the empty check below then rejects the save.
        l_id = StammdatenID("SELECT id FROM laender WHERE name = @name AND kurzzeichen = @kurzzeichen AND veranstaltung = @veranstaltung", va_laendernameold.Text, va_laenderkurzzeichenold.Text)
        If va_laender_kurz.Text = "" OrElse va_laender_name.Text = "" Then
            MsgBox("ERROR: Es ist kein Land ausgwählt welches gespeichert/geändert werden könnte.")
        Else
            l_kurzzeichen = va_laender_kurz.Text
            l_name = va_laender_name.Text
            StammdatenAendern("UPDATE laender SET name = @name, kurzzeichen = @kurzzeichen, modify_date = @modify_date WHERE id = @id", l_id, l_name, l_kurzzeichen, "Land erfolgreich geändert.")
        End If
        ' The edit fields are reset and hidden whether or not the update ran. LoadLaender then
        ' refreshes va_laenderliste and person_land, but not adm_laender_liste.
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        LoadLaender()
    End Sub

    ''' <summary>
    ''' Geänderte Bogenklasse der Veranstaltung in Datenbank speichern
    ''' </summary>
    Private Sub SaveBogenklassen()
        sVeranstaltungsID = adm_active_veranstaltung_id.Text
        ' The row is found by its previous name alone. An empty short code is passed because this
        ' query has no @kurzzeichen.
        b_id = StammdatenID("SELECT id FROM bogenklassen WHERE name = @name AND veranstaltung = @veranstaltung", va_bogenklassennameold.Text)
        If va_bogenklassen_name.Text = "" Then
            MsgBox("ERROR: Es ist keine Bogenklasse ausgwählt welches gespeichert/geändert werden könnte.")
        Else
            b_name = va_bogenklassen_name.Text
            StammdatenAendern("UPDATE bogenklassen SET name = @name, modify_date = @modify_date WHERE id = @id", b_id, b_name, "", "Bogenklasse erfolgreich geändert.")
        End If
        ' The fields are reset and hidden after both outcomes, as in SaveLaender, and then the two
        ' selection lists are reloaded.
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        LoadBogenklassen()
    End Sub

    ''' <summary>
    ''' Geänderte Altersklasse der Veranstaltung in Datenbank speichern
    ''' </summary>
    Private Sub SaveAltersklassen()
        sVeranstaltungsID = adm_active_veranstaltung_id.Text
        ' The row is found by its previous name, as in SaveBogenklassen. If nothing matches, the
        ' update below receives id 0.
        a_id = StammdatenID("SELECT id FROM altersklassen WHERE name = @name AND veranstaltung = @veranstaltung", va_altersklassennameold.Text)
        If va_altersklassen_name.Text = "" Then
            MsgBox("ERROR: Es ist keine Altersklasse ausgwählt welches gespeichert/geändert werden könnte.")
        Else
            a_name = va_altersklassen_name.Text
            StammdatenAendern("UPDATE altersklassen SET name = @name, modify_date = @modify_date WHERE id = @id", a_id, a_name, "", "Altersklasse erfolgreich geändert.")
        End If
        ' The fields are reset and hidden after both outcomes, and LoadAltersklassen refreshes
        ' va_altersklassenliste and person_altersklasse.
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        LoadAltersklassen()
    End Sub

End Class
