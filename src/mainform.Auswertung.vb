' Builds an HTML overall-results report ("Gesamtauswertung") for the current event, and also
' handles form start-up and the hover images of the menu buttons. The report is built in one pass.
' First all qualifying persons of the event are read to collect the bow-class/age-class pairs into
' report_bogenalterklassen_liste. Then a header is written, and for each pair a second query fills
' the shared list liste, which is ranked, written as a table and cleared again. Last come a footer
' and the refresh of the report controls. The Load handler runs the Select routines before the
' Load routines and builds the person autocomplete last.
Imports System.IO
Imports System.Data.SQLite

Partial Public Class mainform
    Inherits System.Windows.Forms.Form

    Private Sub AUSWERTUNG_ALL_LOAD()
        ' The name is built from the event name and today's date, so running the report again on
        ' the same day replaces that day's file. Characters that a file name cannot hold, such as the
        ' slashes of a date format or of the event name, become "_", so the file stays in reports.
        Dim sReportname As String = System.Text.RegularExpressions.Regex.Replace(va_name.Text & "_" & System.DateTime.Today, "[\\/:*?""<>|]", "_") & "_Gesamtauswertung.html"
        ' The report goes into a reports folder beside the executable; AppendAllText does not
        ' create folders, so that folder has to exist already.
        Dim sDirectory As String = Path.GetDirectoryName(Application.ExecutablePath)
        Dim sFilepath = sDirectory & "/reports/" & sReportname


        ' Every later write appends, so an older file of the same name would otherwise keep its
        ' content in front of the new report.
        If System.IO.File.Exists(sFilepath) Then
            System.IO.File.Delete(sFilepath)
        End If

        ' liste is shared by both phases: first it feeds the class grouping, then it holds one
        ' class at a time and is cleared after each.
        Dim liste As New List(Of PersonenDaten)
        Try
            Dim sqlConnection1 As New SQLiteConnection
            Dim cmd As SQLiteCommand
            Dim reader As SQLiteDataReader

            ' The relative path is resolved against the process's working directory, which can
            ' differ from the executable folder used for the report path.
            sqlConnection1.ConnectionString =
            "Data Source=data/database/3dskillboard.s3db;"

            sqlConnection1.Open()

            cmd = sqlConnection1.CreateCommand
            ' Only persons of the current event whose lizenz, aktiv and bezahlt columns are all 1
            ' are read. The column order must match the PersonenDaten constructor, because values
            ' are passed by position.
            cmd.CommandText = "SELECT vorname, nachname, verein, land, bogenklasse, altersklasse, total, twenty, eighteen, lizenz, bezahlt, gast, aktiv FROM personen WHERE lizenz = 1 AND aktiv = 1 AND bezahlt = 1 AND veranstaltung = '" & sVeranstaltungsID & "'"
            reader = cmd.ExecuteReader()

            While reader.Read()
                ' reader(n) yields Object values handed to the constructor in column order, so
                ' reordering the SELECT list shifts every argument.
                liste.Add(New PersonenDaten(reader(0), reader(1), reader(2), reader(3), reader(4), reader(5), reader(6), reader(7), reader(8), reader(9), reader(10), reader(11), reader(12)))
            End While

            cmd.Dispose()
            sqlConnection1.Close()
        Catch ex As Exception
            ' On failure liste may be empty or partial, yet the method goes on and writes a report
            ' with fewer or no class tables.
            MessageBox.Show(ex.Message & "Step1")
        End Try

        Dim orderedList As List(Of PersonenDaten)
        ' Sorting by Total, then Twenty, then Eighteen, all descending, decides the order in which
        ' class pairs first appear. For example, if the best shooter with 500 is in
        ' "Recurve;Herren" and the next with 480 in "Blank;Damen", the Recurve table comes first.
        orderedList = liste.OrderByDescending(Function(s) s.Total).ThenByDescending(Function(s) s.Twenty).ThenByDescending(Function(s) s.Eighteen).ToList()
        Try
            For Each value As PersonenDaten In orderedList
                Dim sBogenklasseAltersklasse As String = value.Bogenklasse & ";" & value.Altersklasse

                ' The Contains check keeps each pair once. The listbox is not cleared here, so
                ' pairs already in it stay, in their earlier position.
                If Not report_bogenalterklassen_liste.Items.Contains(sBogenklasseAltersklasse) Then
                    report_bogenalterklassen_liste.Items.Add(sBogenklasseAltersklasse)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message & "Step2")
        End Try

        ' The class loop below adds to liste, so it must start empty or every table would include
        ' all persons.
        liste.Clear()

        Dim sVeranstaltungsort = va_ort.Text
        Dim sVeranstaltungsDatum As String = va_datum.Value
        Dim sVeranstaltunsName = va_name.Text

        ' Umlauts and ß become HTML entities because the page declares no charset; only these
        ' seven characters are mapped and all others are written as they are. sFilepath was built
        ' before, so the file name keeps the original letters and only the title changes.
        sReportname = Replace(sReportname, "Ö", "&Ouml;")
        sReportname = Replace(sReportname, "ö", "&ouml;")
        sReportname = Replace(sReportname, "Ä", "&Auml;")
        sReportname = Replace(sReportname, "ä", "&auml;")
        sReportname = Replace(sReportname, "Ü", "&Uuml;")
        sReportname = Replace(sReportname, "ü", "&uuml;")
        sReportname = Replace(sReportname, "ß", "&szlig;")

        sVeranstaltungsort = Replace(sVeranstaltungsort, "Ö", "&Ouml;")
        sVeranstaltungsort = Replace(sVeranstaltungsort, "ö", "&ouml;")
        sVeranstaltungsort = Replace(sVeranstaltungsort, "Ä", "&Auml;")
        sVeranstaltungsort = Replace(sVeranstaltungsort, "ä", "&auml;")
        sVeranstaltungsort = Replace(sVeranstaltungsort, "Ü", "&Uuml;")
        sVeranstaltungsort = Replace(sVeranstaltungsort, "ü", "&uuml;")
        sVeranstaltungsort = Replace(sVeranstaltungsort, "ß", "&szlig;")

        sVeranstaltunsName = Replace(sVeranstaltunsName, "Ö", "&Ouml;")
        sVeranstaltunsName = Replace(sVeranstaltunsName, "ö", "&ouml;")
        sVeranstaltunsName = Replace(sVeranstaltunsName, "Ä", "&Auml;")
        sVeranstaltunsName = Replace(sVeranstaltunsName, "ä", "&auml;")
        sVeranstaltunsName = Replace(sVeranstaltunsName, "Ü", "&Uuml;")
        sVeranstaltunsName = Replace(sVeranstaltunsName, "ü", "&uuml;")
        sVeranstaltunsName = Replace(sVeranstaltunsName, "ß", "&szlig;")

        Dim sDatumTeile = Split(sVeranstaltungsDatum, " ")
        Dim sContent = vbCrLf & "<html>" &
            vbCrLf & "<head>" &
            vbCrLf & "<title>" & sReportname & "</title>" &
            vbCrLf & "</head>" &
            vbCrLf & "<body>" &
            vbCrLf & "<br>" &
            vbCrLf & "<center><b><font size='6' face='Arial, Helvetica, sans-serif' >" & sVeranstaltunsName & "</font></b></center><br>" &
            vbCrLf & "<font size='2' face='Arial, Helvetica, sans-serif'>" &
            vbCrLf &
            vbCrLf & "<table>" &
            vbCrLf & "<colgroup>" &
            vbCrLf & "    <col width='560'>" &
            vbCrLf & "    <col width='120'>" &
            vbCrLf & "    <col width='100'>" &
            vbCrLf & "  </colgroup>" &
            vbCrLf & "  <tr>" &
            vbCrLf & "<td><b>Gesamtauswertung<b></td>" &
            vbCrLf & "<td><b>" & sVeranstaltungsort & "</b></td>" &
            vbCrLf & "<td>" & sDatumTeile(0) & "</td>" &
            vbCrLf & "</tr>" &
            vbCrLf & "</table>" &
            vbCrLf & "<br><br>"

        ' AppendAllText creates the file when it is missing, so both branches begin a new file
        ' with the header.
        If System.IO.File.Exists(sFilepath) Then
            System.IO.File.Delete(sFilepath)
            System.IO.File.AppendAllText(sFilepath, sContent)
        Else
            System.IO.File.AppendAllText(sFilepath, sContent)
        End If

        'Reportgenerierung

        Dim i = 1

        Try
            ' Each entry of the listbox gives one table, in listbox order, including any entries
            ' from earlier runs.
            For Each item In report_bogenalterklassen_liste.Items

                Dim sBogenAltersklasse() As String = Split(item, ";")
                ' The raw class values are copied out before the array is escaped below, so the
                ' query parameters match the database text while the escaped copies go only into
                ' the HTML.
                Dim sBogenklasse As String = sBogenAltersklasse(0)
                Dim sAltersklasse As String = sBogenAltersklasse(1)

                sBogenAltersklasse(0) = Replace(sBogenAltersklasse(0), "Ö", "&Ouml;")
                sBogenAltersklasse(0) = Replace(sBogenAltersklasse(0), "ö", "&ouml;")
                sBogenAltersklasse(0) = Replace(sBogenAltersklasse(0), "Ä", "&Auml;")
                sBogenAltersklasse(0) = Replace(sBogenAltersklasse(0), "ä", "&auml;")
                sBogenAltersklasse(0) = Replace(sBogenAltersklasse(0), "Ü", "&Uuml;")
                sBogenAltersklasse(0) = Replace(sBogenAltersklasse(0), "ü", "&uuml;")
                sBogenAltersklasse(0) = Replace(sBogenAltersklasse(0), "ß", "&szlig;")
                sBogenAltersklasse(1) = Replace(sBogenAltersklasse(1), "Ö", "&Ouml;")
                sBogenAltersklasse(1) = Replace(sBogenAltersklasse(1), "ö", "&ouml;")
                sBogenAltersklasse(1) = Replace(sBogenAltersklasse(1), "Ä", "&Auml;")
                sBogenAltersklasse(1) = Replace(sBogenAltersklasse(1), "ä", "&auml;")
                sBogenAltersklasse(1) = Replace(sBogenAltersklasse(1), "Ü", "&Uuml;")
                sBogenAltersklasse(1) = Replace(sBogenAltersklasse(1), "ü", "&uuml;")
                sBogenAltersklasse(1) = Replace(sBogenAltersklasse(1), "ß", "&szlig;")


                Dim sBogenAltersklassen_Content = "<i><u>" & sBogenAltersklasse(0) & " - " & sBogenAltersklasse(1) & "</u></i><br>" &
                    "<table>" & vbCrLf &
                    "  <colgroup>" & vbCrLf &
                    "    <col width='10'>" & vbCrLf &
                    "    <col width='200'>" & vbCrLf &
                    "    <col width='200'>" & vbCrLf &
                    vbTab & "<col width='180'>" & vbCrLf &
                    vbTab & "<col width='60'>" & vbCrLf &
                    vbTab & "<col width='60'>" & vbCrLf &
                    vbTab & "<col width='60'>" & vbCrLf &
                    "  </colgroup>" & vbCrLf &
                    "<tr>" & vbCrLf &
                    vbTab & "<th><center><font size='2' face='Arial, Helvetica, sans-serif'>Platz</center></th>" & vbCrLf &
                    vbTab & "<th><center><font size='2' face='Arial, Helvetica, sans-serif'>Name</center></th>" & vbCrLf &
                    vbTab & "<th><center><font size='2' face='Arial, Helvetica, sans-serif'>Verein</th>" & vbCrLf &
                    vbTab & "<th><center><font size='2' face='Arial, Helvetica, sans-serif'>Bundesland</th>" & vbCrLf &
                    vbTab & "<th><center><font size='2' face='Arial, Helvetica, sans-serif'>Total</th>" & vbCrLf &
                    vbTab & "<th><center><font size='2' face='Arial, Helvetica, sans-serif'>20er</th>" & vbCrLf &
                    vbTab & "<th><center><font size='2' face='Arial, Helvetica, sans-serif'>18er</th>" & vbCrLf &
                    "  </tr>"

                System.IO.File.AppendAllText(sFilepath, sBogenAltersklassen_Content)

                ' A separate connection is opened and closed for each class.
                Try
                    Dim sqlConnection2 As New SQLiteConnection
                    Dim cmd As SQLiteCommand
                    Dim reader As SQLiteDataReader

                    sqlConnection2.ConnectionString =
                    "Data Source=data/database/3dskillboard.s3db;"

                    sqlConnection2.Open()

                    cmd = sqlConnection2.CreateCommand
                    ' Bow class and age class are bound as parameters; the event ID is
                    ' concatenated into the text just as in the first query.
                    cmd.CommandText = "SELECT vorname, nachname, verein, land, bogenklasse, altersklasse, total, twenty, eighteen, lizenz, bezahlt, gast, aktiv FROM personen WHERE lizenz = 1 AND aktiv = 1 AND bezahlt = 1 AND bogenklasse = @bogenklasse AND altersklasse = @altersklasse AND veranstaltung = '" & sVeranstaltungsID & "'"
                    cmd.Parameters.AddWithValue("@bogenklasse", sBogenklasse)
                    cmd.Parameters.AddWithValue("@altersklasse", sAltersklasse)
                    reader = cmd.ExecuteReader()

                    While reader.Read()
                        liste.Add(New PersonenDaten(reader(0), reader(1), reader(2), reader(3), reader(4), reader(5), reader(6), reader(7), reader(8), reader(9), reader(10), reader(11), reader(12)))
                    End While

                    cmd.Dispose()
                    sqlConnection2.Close()
                Catch ex As Exception
                    ' If this query fails, the heading and header are already in the file, so that
                    ' class shows an empty table.
                    MessageBox.Show(ex.Message & "Step3.1")
                End Try
                Dim orderedList2 As List(Of PersonenDaten)

                ' The same three-key ranking sets the place numbers. LINQ's OrderBy is stable, so
                ' persons equal on all three keys keep the reader's order and still get
                ' consecutive places.
                orderedList2 = liste.OrderByDescending(Function(s) s.Total).ThenByDescending(Function(s) s.Twenty).ThenByDescending(Function(s) s.Eighteen).ToList()
                For Each value As PersonenDaten In orderedList2
                    value.Vorname = Replace(value.Vorname, "Ö", "&Ouml;")
                    value.Vorname = Replace(value.Vorname, "ö", "&ouml;")
                    value.Vorname = Replace(value.Vorname, "Ä", "&Auml;")
                    value.Vorname = Replace(value.Vorname, "ä", "&auml;")
                    value.Vorname = Replace(value.Vorname, "Ü", "&Uuml;")
                    value.Vorname = Replace(value.Vorname, "ü", "&uuml;")
                    value.Vorname = Replace(value.Vorname, "ß", "&szlig;")
                    value.Nachname = Replace(value.Nachname, "Ö", "&Ouml;")
                    value.Nachname = Replace(value.Nachname, "ö", "&ouml;")
                    value.Nachname = Replace(value.Nachname, "Ä", "&Auml;")
                    value.Nachname = Replace(value.Nachname, "ä", "&auml;")
                    value.Nachname = Replace(value.Nachname, "Ü", "&Uuml;")
                    value.Nachname = Replace(value.Nachname, "ü", "&uuml;")
                    value.Nachname = Replace(value.Nachname, "ß", "&szlig;")
                    value.Verein = Replace(value.Verein, "Ö", "&Ouml;")
                    value.Verein = Replace(value.Verein, "ö", "&ouml;")
                    value.Verein = Replace(value.Verein, "Ä", "&Auml;")
                    value.Verein = Replace(value.Verein, "ä", "&auml;")
                    value.Verein = Replace(value.Verein, "Ü", "&Uuml;")
                    value.Verein = Replace(value.Verein, "ü", "&uuml;")
                    value.Verein = Replace(value.Verein, "ß", "&szlig;")
                    value.Bundesland = Replace(value.Bundesland, "Ö", "&Ouml;")
                    value.Bundesland = Replace(value.Bundesland, "ö", "&ouml;")
                    value.Bundesland = Replace(value.Bundesland, "Ä", "&Auml;")
                    value.Bundesland = Replace(value.Bundesland, "ä", "&auml;")
                    value.Bundesland = Replace(value.Bundesland, "Ü", "&Uuml;")
                    value.Bundesland = Replace(value.Bundesland, "ü", "&uuml;")
                    value.Bundesland = Replace(value.Bundesland, "ß", "&szlig;")

                    ' i is the place within the current class; the third row of a table, for
                    ' example, shows "3.".
                    Dim sContendLine = "<tr>" & vbCrLf &
                        vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>" & i & ".</td>" & vbCrLf &
                        vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>" & value.Vorname & " " & value.Nachname & "</td>" & vbCrLf &
                        vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>" & value.Verein & "</td>" & vbCrLf &
                        vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>" & value.Bundesland & "</td>" & vbCrLf &
                        vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>" & value.Total & "</td>" & vbCrLf &
                        vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>" & value.Twenty & "</td>" & vbCrLf &
                        vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>" & value.Eighteen & "</td>" & vbCrLf &
                        "  </tr>"
                    System.IO.File.AppendAllText(sFilepath, sContendLine)
                    i = i + 1
                Next
                ' Clearing liste and resetting i makes the next class start from an empty list at
                ' place 1.
                liste.Clear()
                i = 1

                Dim sBogenAltersklassen_Content2 = "</table><hr>"

                System.IO.File.AppendAllText(sFilepath, sBogenAltersklassen_Content2)
            Next
        Catch ex As Exception
            ' An exception here ends the remaining classes, but the footer below is still
            ' appended, so the file is always closed with body and html tags.
            MessageBox.Show(ex.Message & "Step3")
        End Try

        ' The evaluation date is written in the current culture's format, the same value used in
        ' the file name.
        Dim sContent2 = vbCrLf & "<center><font size='-3' face='Arial, Helvetica, sans-serif'>" &
            vbCrLf & "Datum der Auswertung: " & System.DateTime.Today & "<br>" &
            vbCrLf & "&copy; 2019 - 3D Skillboard Software, Erik Beispiel</center>" &
            vbCrLf & "</font>" &
            vbCrLf & "</body>" &
            vbCrLf & "</html>" &
            vbCrLf

        System.IO.File.AppendAllText(sFilepath, sContent2)

        ' These refreshes run only after the footer is written, so the file is complete by then.
        ReportRefreshListe()
        report_fileurltxt.Text = sFilepath
        ReportRefreshAnzeige()

    End Sub

    ''' <summary>
    ''' Rebuilds the dashboard search list and its autocomplete source from adm_personen_liste. Each
    ''' entry is split on ";" and its third and second fields are joined with a space, so "a;b;c"
    ''' becomes "c b"; every entry needs at least three fields. Both lists are cleared first, so
    ''' repeated calls don't duplicate names.
    ''' </summary>
    Sub AddAutoCompletePersonSearch()
        'Clear Listbox and Cache
        dash_vornachname_personsearch_liste.Items.Clear()
        dashboard_search.AutoCompleteCustomSource.Clear()

        Dim itemcount As Integer = 0
        For Each value In adm_personen_liste.Items
            'Befülle Cache / Autofill dashbaordsearchfield
            Dim stringArray() As String = Split(value, ";")
            dash_vornachname_personsearch_liste.Items.Add(stringArray(2) & " " & stringArray(1))
            ' The listbox was cleared above, so itemcount is the index of the item just added and
            ' the same text goes into the autocomplete source.
            dashboard_search.AutoCompleteCustomSource.Add(dash_vornachname_personsearch_liste.Items(itemcount).ToString)
            itemcount = itemcount + 1
        Next
    End Sub

    ''' <summary>
    ''' Runs the Select routines first and the Load routines after them, then the report list and
    ''' the person autocomplete, which reads adm_personen_liste. Finally it hides the edit panels
    ''' and lays out the participant panel.
    ''' </summary>
    Private Sub mainform_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'load data from database
        SelectAlleVeranstaltung()
        SelectAktiveVeranstaltung()
        SelectLaender()
        SelectBogenklassen()
        SelectAltersklassen()
        SelectPersonen()


        'load data into fields
        LoadSkillboard()
        LoadTeilnehmer()
        LoadLaender()
        LoadBogenklassen()
        LoadAltersklassen()

        ReportLoadAll()

        AddAutoCompletePersonSearch()

        teilnehmer_bearbeitungsmode_colorpanel.Visible = False
        teilnehmer_editmenupanel.Visible = False


        ' The panel height is the sum of the menu and person panels plus a fixed 19 pixels.
        teilnehmer_verwaltungspanel.Height = teilnehmer_menupanel.Height + teilnehmer_personenpanel.Height + 19

        teilnehmer_verwaltungspanel.Location = New Point(334, 15)
        ' Not AnchorStyles.None sets every bit, which includes Top, Bottom, Left and Right, so the
        ' panel stretches with the form on all sides.
        teilnehmer_verwaltungspanel.Anchor = Not AnchorStyles.None

        person_endedit.Visible = False
    End Sub

    ''' <summary>
    ''' Each btnN_on label serves as a flag: at "0" the button is not the selected one and shows the
    ''' hover image, while other values leave the selected button's image alone.
    ''' </summary>
    Private Sub btn_dashboard_MouseHover(sender As Object, e As EventArgs) Handles btn_dashboard.MouseHover
        If btn1_on.Text = "0" Then
            btn_dashboard.Image = My.Resources.menu_dashboard_on
        End If
    End Sub

    ''' <summary>
    ''' On leave the normal image is restored under the same "0" condition, so a selected button
    ''' keeps its image.
    ''' </summary>
    Private Sub btn_dashboard_MouseLeave(sender As Object, e As EventArgs) Handles btn_dashboard.MouseLeave
        If btn1_on.Text = "0" Then
            btn_dashboard.Image = My.Resources.menu_dashboard
        End If
    End Sub

    ''' <summary>
    ''' This uses the same flag pattern as the dashboard button, with btn2_on as its flag.
    ''' </summary>
    Private Sub btn_auswertung_MouseHover(sender As Object, e As EventArgs) Handles btn_auswertung.MouseHover
        If btn2_on.Text = "0" Then
            btn_auswertung.Image = My.Resources.menu_auswertung_on
        End If
    End Sub

    Private Sub btn_auswertung_MouseLeave(sender As Object, e As EventArgs) Handles btn_auswertung.MouseLeave
        If btn2_on.Text = "0" Then
            btn_auswertung.Image = My.Resources.menu_auswertung
        End If
    End Sub

    ''' <summary>
    ''' Same flag pattern with btn3_on.
    ''' </summary>
    Private Sub btn_veranstaltung_MouseHover(sender As Object, e As EventArgs) Handles btn_veranstaltung.MouseHover
        If btn3_on.Text = "0" Then
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung_on
        End If
    End Sub

    Private Sub btn_veranstaltung_MouseLeave(sender As Object, e As EventArgs) Handles btn_veranstaltung.MouseLeave
        If btn3_on.Text = "0" Then
            btn_veranstaltung.Image = My.Resources.menu_veranstaltung
        End If
    End Sub

    ''' <summary>
    ''' Same flag pattern with btn4_on.
    ''' </summary>
    Private Sub btn_teilnehmer_MouseHover(sender As Object, e As EventArgs) Handles btn_teilnehmer.MouseHover
        If btn4_on.Text = "0" Then
            btn_teilnehmer.Image = My.Resources.menu_teilnehmer_on
        End If
    End Sub

End Class
