' Imports participants from an Excel sheet into the SQLite database of the selected tournament. On
' load, the form fills the tournament combo from the "veranstaltung" table and preselects the
' active one as "id;name". The user picks a workbook. The import button reads sheet Tabelle1 into
' a grid and validates every row into a ";"-joined entry in imp_import_listbox. If the matching
' checkboxes are set, it then adds missing countries, bow classes and age classes, inserts persons
' not already present, and restarts the application. imp_checklistbox and the label imp_itmexists
' act as the shared lookup list and found-flag for each of these phases.
Imports System.IO
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports Microsoft.Win32

Public Class importer
    ''' <summary>
    ''' Adds one "id;name" item per tournament row to the combo, so a picked item carries its
    ''' database id before the first ";".
    ''' </summary>
    Private Sub SelectAlleVeranstaltung()
        Dim mscon As New SQLiteConnection
        mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
        mscon.Open()

        Dim sqlcmd As SQLiteCommand
        sqlcmd = mscon.CreateCommand
        sqlcmd.CommandText = "SELECT id,name FROM veranstaltung"

        Dim reader As SQLiteDataReader
        reader = sqlcmd.ExecuteReader

        ' Rows come in the reader's order, with no ORDER BY, so the combo order is whatever SQLite
        ' returns.
        While reader.Read
            imp_veranstaltung.Items.Add(String.Format("{0};{1}", reader(0), reader(1)))
        End While

        sqlcmd.Dispose()
        mscon.Close()
    End Sub

    ''' <summary>
    ''' Sets the combo text to the tournament with active = 1. If several rows are active, the last
    ''' one read wins. If none is, the text is left unchanged.
    ''' </summary>
    Private Sub SelectAktiveVeranstaltung()
        Dim mscon As New SQLiteConnection
        mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
        mscon.Open()

        Dim sqlcmd As SQLiteCommand
        sqlcmd = mscon.CreateCommand
        sqlcmd.CommandText = "SELECT id,name FROM veranstaltung WHERE active = 1"

        Dim reader As SQLiteDataReader
        reader = sqlcmd.ExecuteReader

        While reader.Read
            ' The text uses the same "id;name" format as the items, so the import's Split on ";"
            ' yields the id. For example "3;Cup" gives "3".
            imp_veranstaltung.Text = String.Format("{0};{1}", reader(0), reader(1))
        End While

        sqlcmd.Dispose()
        mscon.Close()
    End Sub

    Private Sub imp_btn_abort_Click(sender As Object, e As EventArgs) Handles imp_btn_abort.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The list must be filled before the active tournament is preselected. Both run before the
    ''' architecture check, so the combo is ready even while a warning box is open.
    ''' </summary>
    Private Sub importer_Load(sender As Object, e As EventArgs) Handles Me.Load
        SelectAlleVeranstaltung()
        SelectAktiveVeranstaltung()

        ' Reads the machine-wide PROCESSOR_ARCHITECTURE value from the registry environment, not
        ' this process's bitness. The result only decides which warning, if any, is shown.
        Dim processor_architecture As String = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Environment", False).GetValue("PROCESSOR_ARCHITECTURE")

        ' "AMD64" passes silently. "x86" and any other value only warn, and the import stays
        ' available.
        Select Case processor_architecture
            Case "AMD64"
                Exit Select
            Case "x86"
                MsgBox("Achtung: Sie besitzen ein x86 OS, eventuell funktioniert der Import nicht korrekt.")
                Exit Select
            Case Else
                MsgBox("Achtung: Sie besitzen ein Unbekannte Architektur, eventuell funktioniert der Import nicht korrekt.")
        End Select

    End Sub

    ''' <summary>
    ''' Lets the user choose a workbook and copies its full path into imp_filepathtxt, which the
    ''' import button reads. On cancel the previous path stays.
    ''' </summary>
    Private Sub imp_btn_filedialog_Click(sender As Object, e As EventArgs) Handles imp_btn_filedialog.Click
        Try
            OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(Application.ExecutablePath)
            ' Two filter entries, so the dialog opens on the .xlsx entry first.
            OpenFileDialog1.Filter = "Microsoft Excel|*.xlsx|Old Microsoft Excel|*.xls"
            If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim dateipfad As String = OpenFileDialog1.FileName
                imp_filepathtxt.Text = ""
                imp_filepathtxt.Text = dateipfad
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

  ''' <summary>
  ''' Runs the whole import in phases on the UI thread. It loads the sheet, validates every row into
  ''' list entries, and creates missing countries, bow classes and age classes when their checkboxes
  ''' are checked. It then inserts new persons and restarts the application. No database write
  ''' happens until every row has passed validation.
  ''' </summary>
  Private Sub imp_btn_import_Click(sender As Object, e As EventArgs) Handles imp_btn_import.Click
    Dim dateipfad As String = imp_filepathtxt.Text

    ' Only an empty path is rejected here. A path to a missing file falls through the File.Exists
    ' test below and the handler ends without a message.
    If dateipfad = "" Then
      MsgBox("ERROR: Es ist kein EXCEL File zum importieren ausgewählt.")
    Else
      Threading.Thread.Sleep(500)
      imp_progresstxt.Text = "Überprüfe daten... - Bitte um etwas geduld."
      If File.Exists(dateipfad) Then
        ' The main panel is hidden for the rest of the run. It comes back only when the
        ' application restarts.
        imp_mainpanel.Hide()
        Dim mExcelConn As OleDbConnection
        Dim mExcelDA As OleDbDataAdapter
        Dim mExcelDS As DataSet

        Try
          ' The path is concatenated into the connection string, and the ACE OLE DB provider must
          ' be installed. An old .xls workbook needs "Excel 8.0" instead of "Excel 12.0 Xml".
          mExcelConn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + dateipfad + ";Extended Properties=" + If(dateipfad.ToLower.EndsWith(".xls"), "Excel 8.0", "Excel 12.0 Xml") + ";")
          ' The sheet must be named Tabelle1. Columns are read by position later, so it needs at
          ' least 14 columns in the order vorname, nachname, verein, bundesland, bogenklasse,
          ' altersklasse, land, gruppe, lizenz, gast, aktiv, bezahlt, bezahlt_summe, email.
          mExcelDA = New OleDbDataAdapter("select * from [Tabelle1$]", mExcelConn)
          mExcelDS = New DataSet
          mExcelDA.Fill(mExcelDS)
          ' The rows are read back from the grid rather than from the DataTable, so the grid's
          ' cell indexes define the column mapping.
          imp_exceldatagridview.DataSource = mExcelDS.Tables(0)
          mExcelConn.Close()
          imp_progressbar.Value = 10
          Threading.Thread.Sleep(500)
        Catch ex As Exception
          MsgBox(ex.Message)
          Me.Close()
        End Try

        Dim veranstaltung() As String
        veranstaltung = Split(imp_veranstaltung.Text, ";")

        ' Grid row index used with Item(column, row). The placeholder new row is skipped without
        ' incrementing, and it comes last, so the index stays aligned with the data rows.
        Dim row_count As Integer = 0

        'Datencheck
        For Each row As DataGridViewRow In imp_exceldatagridview.Rows
          ' Each pass adds one step, on top of the 10 set after loading.
          imp_progressbar.Value = imp_progressbar.Value + 1
          ' The trailing placeholder row of a grid that allows adding rows holds no data and is
          ' skipped.
          If row.IsNewRow = False Then
            Dim vorname = imp_exceldatagridview.Item(0, row_count).Value
            Dim nachname = imp_exceldatagridview.Item(1, row_count).Value
            Dim verein = imp_exceldatagridview.Item(2, row_count).Value
            Dim bundesland = imp_exceldatagridview.Item(3, row_count).Value
            Dim bogenklasse = imp_exceldatagridview.Item(4, row_count).Value
            Dim altersklasse = imp_exceldatagridview.Item(5, row_count).Value
            Dim land = imp_exceldatagridview.Item(6, row_count).Value
            Dim gruppe = imp_exceldatagridview.Item(7, row_count).Value
            Dim lizenz = imp_exceldatagridview.Item(8, row_count).Value
            Dim gast = imp_exceldatagridview.Item(9, row_count).Value
            Dim aktiv = imp_exceldatagridview.Item(10, row_count).Value
            ' Converted to a string in the current culture and stored as field 11 of the entry.
            ' The person insert later sets its own paid date instead of reading this field.
            Dim bezahlt_datum As String = Date.Now
            Dim bezahlt = imp_exceldatagridview.Item(11, row_count).Value
            Dim bezahlt_summe = imp_exceldatagridview.Item(12, row_count).Value
            Dim email = imp_exceldatagridview.Item(13, row_count).Value
            Dim mobile As Integer = 0
            Dim twenty As Integer = 0
            Dim eighteen As Integer = 0
            ' The tournament id is the part of the combo text before ";". Text without a numeric
            ' id is reported by the check below.
            Dim veranstaltung_id As String = veranstaltung(0)
            Dim modify_date As String = Date.Now()

            row_count += 1

            'Check If Vorname leer ist
            If vorname.ToString = "" Then
              MsgBox("Error: Datencheck - Vorname darf nicht leer sein. Überprüfe das Excel File.")
              Me.Close()
              Exit Sub
            ElseIf nachname.ToString = "" Then
              MsgBox("Error: Datencheck - Nachname darf nicht leer sein. Überprüfe das Excel File.")
              Me.Close()
              Exit Sub
            ElseIf verein.ToString = "" Then
              MsgBox("Error: Datencheck - Verein darf nicht leer sein. Überprüfe das Excel File.")
              Me.Close()
              Exit Sub
            ElseIf bundesland.ToString = "" Then
              MsgBox("Error: Datencheck - Bundesland darf nicht leer sein. Überprüfe das Excel File.")
              Me.Close()
              Exit Sub
            ElseIf bogenklasse.ToString = "" Then
              MsgBox("Error: Datencheck - Bogenklasse darf nicht leer sein. Überprüfe das Excel File.")
              Me.Close()
              Exit Sub
            ElseIf altersklasse.ToString = "" Then
              MsgBox("Error: Datencheck - Altersklasse darf nicht leer sein. Überprüfe das Excel File.")
              Me.Close()
              Exit Sub
            End If
            Threading.Thread.Sleep(100)

            'Check if strings leer sind.
            If land.ToString = "" Then
              land = "-"
            End If
            If gruppe.ToString = "" Then
              gruppe = 0
            End If
            If lizenz.ToString = "" Then
              lizenz = 0
            End If
            If gast.ToString = "" Then
              gast = 0
            End If
            If aktiv.ToString = "" Then
              aktiv = 0
            End If
            If bezahlt.ToString = "" Then
              bezahlt = 0
            End If
            If bezahlt_summe.ToString = "" Then
              bezahlt_summe = "-"
            End If
            If email.ToString = "" Then
              email = "-"
            End If

            'Check If Spalten leer sind
            If Not IsNumeric(veranstaltung_id) Then
              MsgBox("Error: Datencheck - Keine Korrekte Veranstaltung gewählt.")
              Me.Close()
              Exit Sub
            Else
              'Rows to import write (Erstellung einer py list(x) innerhalb der Funktion)
              imp_import_listbox.Items.Add(vorname & ";" & nachname & ";" & verein & ";" & bundesland & ";" & bogenklasse & ";" & altersklasse & ";" & land & ";" & gruppe & ";" & lizenz & ";" & gast & ";" & aktiv & ";" & bezahlt_datum & ";" & bezahlt & ";" & bezahlt_summe & ";" & email & ";" & mobile & ";" & twenty & ";" & eighteen & ";" & veranstaltung_id & ";" & modify_date)
            End If
          End If
        Next

        Threading.Thread.Sleep(100)

        'Neue Laender anlegen
        If imp_radio_laender.CheckState = Windows.Forms.CheckState.Checked Then
          imp_progresstxt.Text = "Lege neue Länder an..."
          ' Reused as the set of known values for this phase. It is cleared first so values from
          ' an earlier phase cannot match.
          imp_checklistbox.Items.Clear()
          imp_itmexists.Text = "0"
          Threading.Thread.Sleep(100)

          Dim mscon As New SQLiteConnection
          mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
          mscon.Open()

          Dim sqlcmd As SQLiteCommand
          sqlcmd = mscon.CreateCommand
          ' All countries are loaded regardless of tournament, so a country present under any
          ' tournament counts as existing.
          sqlcmd.CommandText = "SELECT kurzzeichen, name FROM laender"

          Dim reader As SQLiteDataReader
          reader = sqlcmd.ExecuteReader

          While reader.Read
            imp_checklistbox.Items.Add(String.Format("{0}-{1}", reader(0), reader(1)))
          End While

          sqlcmd.Dispose()
          mscon.Close()

          ' A country repeated in the sheet is inserted once. After its first insert it is added
          ' to the known list, so later entries match it.
          For Each itm In imp_import_listbox.Items
            imp_progressbar.Value = imp_progressbar.Value + 1
            Dim itms As String() = Split(itm, ";")
            ' The fourth field is split at its first "-" into kurzzeichen and name. A value without
            ' "-" makes landsplit(1) fail, which is caught and shown per entry.
            Dim landitm As String = itms(3)

            ' The scan does not stop at the first match. It only sets the flag, so extra matches
            ' change nothing.
            For Each vorhanden In imp_checklistbox.Items
              ' The comparison is an exact, case-sensitive string match against the
              ' "kurzzeichen-name" entries loaded above and those inserted below.
              If landitm = vorhanden Then
                imp_itmexists.Text = "1"
              End If
            Next

            ' Only unseen values are inserted. A failed insert leaves the value off the known
            ' list, so a later entry with the same value tries again.
            If imp_itmexists.Text = "0" Then
              Try
                Dim modify_date As String = Date.Now()
                Dim veranstaltungsplit As String() = Split(imp_veranstaltung.Text, ";")
                ' The limit of 2 keeps any further "-" in the name. For example "T-Tirol-Nord"
                ' becomes kurzzeichen "T" and name "Tirol-Nord".
                Dim landsplit As String() = Split(landitm, "-", 2)

                ' The closed connection object is reopened for each insert, and closed again even
                ' when the insert fails, so the next entry can open it.
                mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
                mscon.Open()
                sqlcmd = mscon.CreateCommand
                sqlcmd.CommandText = "INSERT INTO laender (id, name, kurzzeichen, veranstaltung, modify_date) VALUES (NULL, @name, @kurzzeichen, @veranstaltung, @modify_date)"
                sqlcmd.Parameters.AddWithValue("@name", landsplit(1))
                sqlcmd.Parameters.AddWithValue("@kurzzeichen", landsplit(0))
                ' Links the new row to the tournament id taken from the combo text.
                sqlcmd.Parameters.AddWithValue("@veranstaltung", veranstaltungsplit(0))
                sqlcmd.Parameters.AddWithValue("@modify_date", modify_date)
                sqlcmd.ExecuteNonQuery()
                sqlcmd.Dispose()
                mscon.Close()
                ' Stored in the same "kurzzeichen-name" form as the loaded entries, so the exact
                ' comparison above finds it.
                imp_checklistbox.Items.Add(landitm)
              Catch ex As Exception
                MsgBox(ex.Message)
                mscon.Close()
              End Try
            End If
            imp_itmexists.Text = "0"

          Next
        End If

        Threading.Thread.Sleep(200)

        'Neue Bogenklassen anlegen
        If imp_radio_bogenklasse.CheckState = Windows.Forms.CheckState.Checked Then
          Threading.Thread.Sleep(100)
          imp_progresstxt.Text = "Lege neue Bogenklassen an..."
          imp_checklistbox.Items.Clear()
          imp_itmexists.Text = "0"

          Dim mscon As New SQLiteConnection
          mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
          mscon.Open()

          Dim sqlcmd As SQLiteCommand
          sqlcmd = mscon.CreateCommand
          ' Only the name is loaded, so a class counts as existing when its name matches, whatever
          ' tournament it belongs to.
          sqlcmd.CommandText = "SELECT name FROM bogenklassen"

          Dim reader As SQLiteDataReader
          reader = sqlcmd.ExecuteReader

          While reader.Read
            imp_checklistbox.Items.Add(String.Format("{0}", reader(0)))
          End While

          sqlcmd.Dispose()
          mscon.Close()

          Threading.Thread.Sleep(100)
          For Each itm In imp_import_listbox.Items
            imp_progressbar.Value = imp_progressbar.Value + 1
            Dim itms As String() = Split(itm, ";")
            Dim bogenklasse As String = itms(4)

            For Each vorhanden In imp_checklistbox.Items
              If bogenklasse = vorhanden Then
                imp_itmexists.Text = "1"
              End If
            Next

            If imp_itmexists.Text = "0" Then
              Try
                Dim modify_date As String = Date.Now()
                Dim veranstaltungsplit As String() = Split(imp_veranstaltung.Text, ";")
                mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
                mscon.Open()
                sqlcmd = mscon.CreateCommand
                sqlcmd.CommandText = "INSERT INTO bogenklassen (id, name, veranstaltung, modify_date) VALUES (NULL, @name, @veranstaltung, @modify_date)"
                sqlcmd.Parameters.AddWithValue("@name", bogenklasse)
                sqlcmd.Parameters.AddWithValue("@veranstaltung", veranstaltungsplit(0))
                sqlcmd.Parameters.AddWithValue("@modify_date", modify_date)
                sqlcmd.ExecuteNonQuery()
                sqlcmd.Dispose()
                mscon.Close()
                ' Added to the known list so repeated classes in the sheet are inserted once.
                imp_checklistbox.Items.Add(bogenklasse)
              Catch ex As Exception
                MsgBox(ex.Message)
                mscon.Close()
              End Try
            End If
            ' Resets the flag so the next entry starts unmatched.
            imp_itmexists.Text = "0"

          Next
        End If

        Threading.Thread.Sleep(200)

        'Neue Altersklassen anlegen
        If imp_radio_altersklasse.CheckState = Windows.Forms.CheckState.Checked Then
          imp_progresstxt.Text = "Lege neue Altersklassen an..."
          imp_checklistbox.Items.Clear()
          imp_itmexists.Text = "0"

          Dim mscon As New SQLiteConnection
          mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
          mscon.Open()

          Dim sqlcmd As SQLiteCommand
          sqlcmd = mscon.CreateCommand
          sqlcmd.CommandText = "SELECT name FROM altersklassen"

          Dim reader As SQLiteDataReader
          reader = sqlcmd.ExecuteReader

          While reader.Read
            imp_checklistbox.Items.Add(String.Format("{0}", reader(0)))
          End While

          sqlcmd.Dispose()
          mscon.Close()

          For Each itm In imp_import_listbox.Items
            imp_progressbar.Value = imp_progressbar.Value + 1
            Dim itms As String() = Split(itm, ";")
            Dim altersklasse As String = itms(5)

            For Each vorhanden In imp_checklistbox.Items
              If altersklasse = vorhanden Then
                imp_itmexists.Text = "1"
              End If
            Next

            If imp_itmexists.Text = "0" Then
              Try
                Dim modify_date As String = Date.Now()
                Dim veranstaltungsplit As String() = Split(imp_veranstaltung.Text, ";")
                mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
                mscon.Open()
                sqlcmd = mscon.CreateCommand
                sqlcmd.CommandText = "INSERT INTO altersklassen (id, name, veranstaltung, modify_date) VALUES (NULL, @name, @veranstaltung, @modify_date)"
                sqlcmd.Parameters.AddWithValue("@name", altersklasse)
                sqlcmd.Parameters.AddWithValue("@veranstaltung", veranstaltungsplit(0))
                sqlcmd.Parameters.AddWithValue("@modify_date", modify_date)
                sqlcmd.ExecuteNonQuery()
                sqlcmd.Dispose()
                mscon.Close()
                ' Added to the known list so later duplicates in the sheet are skipped.
                imp_checklistbox.Items.Add(altersklasse)
              Catch ex As Exception
                MsgBox(ex.Message)
                mscon.Close()
              End Try
            End If
            imp_itmexists.Text = "0"

          Next
        End If

        Threading.Thread.Sleep(200)

        'Import Teilnehmer 
        imp_progresstxt.Text = "Teilnehmer Import läuft..."
        ' Now refilled with existing persons as "vorname;nachname;verein", which is the duplicate
        ' key for the person insert.
        imp_checklistbox.Items.Clear()
        imp_itmexists.Text = "0"

        Threading.Thread.Sleep(100)

        'Benutzer möchte Doppelte Teilnehmer ignorieren.
        If imp_radio_checkdouble.CheckState = Windows.Forms.CheckState.Checked Then
        End If

        Try
          Dim mscon As New SQLiteConnection
          mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
          mscon.Open()

          Dim sqlcmd As SQLiteCommand
          sqlcmd = mscon.CreateCommand
          ' Persons of every tournament are loaded. Someone already stored under any tournament
          ' with the same first name, last name and club is not imported again.
          sqlcmd.CommandText = "SELECT vorname,nachname,verein FROM personen"

          Dim reader As SQLiteDataReader
          reader = sqlcmd.ExecuteReader

          While reader.Read
            imp_checklistbox.Items.Add(String.Format("{0};{1};{2}", reader(0), reader(1), reader(2)))
          End While

          sqlcmd.Dispose()
          mscon.Close()
        Catch ex As Exception
          MsgBox(ex.Message)
          Me.Close()
        End Try

        For Each itm In imp_import_listbox.Items
          Dim itms As String() = Split(itm, ";")
          ' Each entry adds one step. The counter wraps to 0 when it reaches 10000.
          imp_progressbar.Value = imp_progressbar.Value + 1
          If imp_progressbar.Value = 10000 Then
            imp_progressbar.Value = 0
          End If

          ' Built in the same "vorname;nachname;verein" form as the loaded persons so the match is
          ' an exact string comparison. Persons added in this loop are not put on the list.
          Dim import_teilnehmer As String = itms(0) + ";" + itms(1) + ";" + itms(2)
          For Each itm_check In imp_checklistbox.Items
            If import_teilnehmer = itm_check Then
              imp_itmexists.Text = "1"
            End If
          Next
          If imp_itmexists.Text = "0" Then
            'Wenn nicht vorhanden, imporietere den Teilnehmer
            Try
              'Arrayze daten
              Dim vorname As String = itms(0)
              Dim nachname As String = itms(1)
              Dim verein As String = itms(2)
              Dim bundesland As String = itms(3)
              Dim bogenklasse As String = itms(4)
              Dim altersklasse As String = itms(5)
              Dim land As String = itms(6)
              Dim gruppe As String = itms(7)
              Dim lizenz As String = itms(8)
              Dim gast As String = itms(9)
              Dim aktiv As String = itms(10)
              Dim bezahlt_datum = "-"
              Dim bezahlt As String = itms(12)
              Dim bezahlt_summe As String = itms(13)
              Dim email As String = itms(14)
              Dim mobile As String = "0"
              Dim twenty As String = "0"
              Dim eighteen As String = "0"
              Dim veranstaltung_id As Integer = veranstaltung(0)
              Dim modify_date As String = Date.Now
              ' The paid date is the import time only when the aktiv field is exactly "1". Any
              ' other value, including the default 0, keeps "-".
              If aktiv = "1" Then
                bezahlt_datum = Date.Now()
              End If

              ' Count is the number of characters, so a value longer than 5 characters is replaced
              ' by "-". For example "12,50" is kept and "12,50 EUR" becomes "-".
              If bezahlt = "" Or bezahlt.Count > 5 Then
                bezahlt = "-"
              End If

              Try
                ' A new connection is opened and closed per person. Each insert is its own
                ' statement, and persons inserted before a failure stay in the database.
                Dim mscon As New SQLiteConnection
                mscon.ConnectionString = "Data Source=" + "data/database/3dskillboard.s3db;"
                mscon.Open()

                Dim sqlcmd As SQLiteCommand
                sqlcmd = mscon.CreateCommand
                sqlcmd.CommandText = "INSERT INTO personen (id, vorname, nachname, verein, land, bogenklasse, altersklasse, gruppe, lizenz, gast, aktiv, bezahlt, bezahlt_datum, bezahlt_summe, email, mobile, twenty, eighteen, total, veranstaltung, modify_date) VALUES (NULL, @vorname, @nachname, @verein, @land, @bogenklasse, @altersklasse, @gruppe, @lizenz, @gast, @aktiv, @bezahlt, @bezahlt_datum, @bezahlt_summe, @email, @mobile, @twenty, @eighteen, @total, @veranstaltung, @modify_date)"
                sqlcmd.Parameters.AddWithValue("@vorname", vorname)
                sqlcmd.Parameters.AddWithValue("@nachname", nachname)
                sqlcmd.Parameters.AddWithValue("@verein", verein)
                sqlcmd.Parameters.AddWithValue("@land", bundesland)
                sqlcmd.Parameters.AddWithValue("@bogenklasse", bogenklasse)
                sqlcmd.Parameters.AddWithValue("@altersklasse", altersklasse)
                sqlcmd.Parameters.AddWithValue("@gruppe", land)
                sqlcmd.Parameters.AddWithValue("@lizenz", gruppe)
                sqlcmd.Parameters.AddWithValue("@gast", lizenz)
                sqlcmd.Parameters.AddWithValue("@aktiv", gast)
                sqlcmd.Parameters.AddWithValue("@bezahlt", aktiv)
                sqlcmd.Parameters.AddWithValue("@bezahlt_datum", bezahlt_datum)
                sqlcmd.Parameters.AddWithValue("@bezahlt_summe", bezahlt)
                sqlcmd.Parameters.AddWithValue("@email", bezahlt_summe)
                sqlcmd.Parameters.AddWithValue("@mobile", email)
                sqlcmd.Parameters.AddWithValue("@twenty", mobile)
                sqlcmd.Parameters.AddWithValue("@eighteen", twenty)
                sqlcmd.Parameters.AddWithValue("@total", eighteen)
                sqlcmd.Parameters.AddWithValue("@veranstaltung", veranstaltung(0))
                sqlcmd.Parameters.AddWithValue("@modify_date", modify_date)
                sqlcmd.ExecuteNonQuery()
                sqlcmd.Dispose()
                mscon.Close()
              Catch ex As Exception
                MsgBox(ex.Message)
                Me.Close()
              End Try
            Catch ex As Exception
              MsgBox(ex.Message)
            End Try
          End If
          ' Resets the found flag so the next entry starts unmatched.
          imp_itmexists.Text = "0"
        Next

        Threading.Thread.Sleep(200)
        'Importieren beendet - Neustart des Programmes
        imp_progressbar.Value = 998
        imp_progresstxt.Text = "Starte Programm neu..."
        Threading.Thread.Sleep(1000)
        ' Restarts the whole application, which ends this handler and closes every open form of
        ' the current run.
        Application.Restart()

      End If
    End If
  End Sub
End Class
