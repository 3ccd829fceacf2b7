Partial Class mainform
    Inherits System.Windows.Forms.Form

    'Erforderlich für den Windows Form-Designer: legt die Steuerelemente an, die der Code verwendet.
    'Die Beschriftung eines Bild-Buttons ist ein gesperrtes Label im Bild: ein Klick darauf geht an das Bild.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New Panel With {.Size = New Size(200, 790), .Dock = DockStyle.Left, .BackgroundImage = My.Resources.menu_bg}
        Me.pagename = New Label With {.Location = New Point(10, 15), .AutoSize = True, .Text = "Dashboard", .Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold), .ForeColor = Color.White, .BackColor = Color.Transparent}
        Me.btn_dashboard = New PictureBox With {.Location = New Point(0, 60), .Size = New Size(200, 30), .Image = My.Resources.menu_dashboard_on, .Cursor = Cursors.Hand}
        Me.Label1 = New Label With {.Location = New Point(10, 8), .AutoSize = True, .Text = "Dashboard", .BackColor = Color.Transparent, .ForeColor = Color.White, .Enabled = False}
        Me.btn_auswertung = New PictureBox With {.Location = New Point(0, 100), .Size = New Size(200, 30), .Image = My.Resources.menu_auswertung, .Cursor = Cursors.Hand}
        Me.Label2 = New Label With {.Location = New Point(10, 8), .AutoSize = True, .Text = "Auswertung", .BackColor = Color.Transparent, .ForeColor = Color.White, .Enabled = False}
        Me.btn_veranstaltung = New PictureBox With {.Location = New Point(0, 140), .Size = New Size(200, 30), .Image = My.Resources.menu_veranstaltung, .Cursor = Cursors.Hand}
        Me.Label3 = New Label With {.Location = New Point(10, 8), .AutoSize = True, .Text = "Veranstaltung", .BackColor = Color.Transparent, .ForeColor = Color.White, .Enabled = False}
        Me.btn_teilnehmer = New PictureBox With {.Location = New Point(0, 180), .Size = New Size(200, 30), .Image = My.Resources.menu_teilnehmer, .Cursor = Cursors.Hand}
        Me.Label4 = New Label With {.Location = New Point(10, 8), .AutoSize = True, .Text = "Teilnehmer", .BackColor = Color.Transparent, .ForeColor = Color.White, .Enabled = False}
        Me.btn_einstellungen = New PictureBox With {.Location = New Point(0, 220), .Size = New Size(200, 30), .Image = My.Resources.menu_einstellungen, .Cursor = Cursors.Hand}
        Me.Label5 = New Label With {.Location = New Point(10, 8), .AutoSize = True, .Text = "Einstellungen", .BackColor = Color.Transparent, .ForeColor = Color.White, .Enabled = False}
        Me.btn1_on = New Label With {.Location = New Point(170, 415), .AutoSize = True, .Text = "1", .Visible = False}
        Me.btn2_on = New Label With {.Location = New Point(170, 430), .AutoSize = True, .Text = "0", .Visible = False}
        Me.btn3_on = New Label With {.Location = New Point(170, 445), .AutoSize = True, .Text = "0", .Visible = False}
        Me.btn4_on = New Label With {.Location = New Point(170, 460), .AutoSize = True, .Text = "0", .Visible = False}
        Me.btn5_on = New Label With {.Location = New Point(170, 475), .AutoSize = True, .Text = "0", .Visible = False}
        Me.dashboard_search = New TextBox With {.Location = New Point(10, 280), .Size = New Size(140, 20), .Text = "Personen suche...", .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.dash_search_picbox = New PictureBox With {.Location = New Point(155, 278), .Size = New Size(38, 24), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label6 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Los", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.btn_help = New Label With {.Location = New Point(10, 690), .AutoSize = True, .Text = "Hilfe", .ForeColor = Color.White, .BackColor = Color.Transparent, .Cursor = Cursors.Hand}
        Me.btn_update = New Label With {.Location = New Point(10, 712), .AutoSize = True, .Text = "Update", .ForeColor = Color.White, .BackColor = Color.Transparent, .Cursor = Cursors.Hand}
        Me.btn_admin = New Label With {.Location = New Point(10, 734), .AutoSize = True, .Text = "Admin", .ForeColor = Color.White, .BackColor = Color.Transparent, .Cursor = Cursors.Hand}
        Me.btn_close = New Label With {.Location = New Point(10, 756), .AutoSize = True, .Text = "Beenden", .ForeColor = Color.White, .BackColor = Color.Transparent, .Cursor = Cursors.Hand}
        Me.main_tabcontrol = New TabControl With {.Location = New Point(200, -25), .Size = New Size(1200, 815), .Appearance = TabAppearance.Buttons}
        Me.tab_dashboard = New TabPage With {.Text = "Dashboard", .BackColor = Color.White}
        Me.tab_auswertung = New TabPage With {.Text = "Auswertung", .BackColor = Color.White}
        Me.tab_veranstaltung = New TabPage With {.Text = "Veranstaltung", .BackColor = Color.White}
        Me.tab_teilnehmer = New TabPage With {.Text = "Teilnehmer", .BackColor = Color.White}
        Me.tab_einstellungen = New TabPage With {.Text = "Einstellungen", .BackColor = Color.White}
        Me.tab_help = New TabPage With {.Text = "Hilfe", .BackColor = Color.White}
        Me.tab_update = New TabPage With {.Text = "Update", .BackColor = Color.White}
        Me.tab_formload = New TabPage With {.Text = "Laden", .BackColor = Color.White}
        Me.tab_admin = New TabPage With {.Text = "Admin", .BackColor = Color.White}
        Me.Label7 = New Label With {.Location = New Point(15, 15), .AutoSize = True, .Text = "Aktive Veranstaltung", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.Label8 = New Label With {.Location = New Point(15, 45), .AutoSize = True, .Text = "Veranstaltung:"}
        Me.dash_va_name = New Label With {.Location = New Point(190, 45), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.Label9 = New Label With {.Location = New Point(15, 67), .AutoSize = True, .Text = "Ort / Datum:"}
        Me.dash_va_ort = New Label With {.Location = New Point(190, 67), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.dash_va_datum = New Label With {.Location = New Point(420, 67), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.Label10 = New Label With {.Location = New Point(15, 89), .AutoSize = True, .Text = "Veranstalter:"}
        Me.dash_va_veranstalter = New Label With {.Location = New Point(190, 89), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.Label11 = New Label With {.Location = New Point(15, 111), .AutoSize = True, .Text = "Turnierleiter / Schiedsrichter:"}
        Me.dash_va_tunierleiter = New Label With {.Location = New Point(190, 111), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.dash_va_schiedsrichter = New Label With {.Location = New Point(420, 111), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.Label12 = New Label With {.Location = New Point(15, 133), .AutoSize = True, .Text = "Aktive Teilnehmer / Gäste:"}
        Me.dash_va_aktiveteilnehmer = New Label With {.Location = New Point(190, 133), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.dash_va_gäste = New Label With {.Location = New Point(420, 133), .AutoSize = True, .Text = "-", .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)}
        Me.Label13 = New Label With {.Location = New Point(700, 15), .AutoSize = True, .Text = "Teilnehmer", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.dahsboard_personen_liste = New ListBox With {.Location = New Point(700, 40), .Size = New Size(300, 120)}
        Me.Label14 = New Label With {.Location = New Point(15, 175), .AutoSize = True, .Text = "Skillboard", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.dahsboard_skillboard_refresh = New PictureBox With {.Location = New Point(980, 168), .Size = New Size(90, 28), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label15 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu laden", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.dashboard_skillboard_save = New PictureBox With {.Location = New Point(1080, 168), .Size = New Size(90, 28), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label16 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Speichern", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.skillboard = New DataGridView With {.Location = New Point(15, 205), .Size = New Size(1160, 560), .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Me.skillboard_initiator_value = New Label With {.Location = New Point(15, 770), .AutoSize = True, .Text = "0", .Visible = False}
        Me.dash_vornachname_personsearch_liste = New ListBox With {.Location = New Point(1020, 40), .Size = New Size(150, 120), .Visible = False}
        Me.Label17 = New Label With {.Location = New Point(15, 15), .AutoSize = True, .Text = "Auswertungen", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.report_auswertungliste = New ListBox With {.Location = New Point(15, 45), .Size = New Size(300, 400), .DisplayMember = "Name"}
        Me.report_auswertung_gesamt = New PictureBox With {.Location = New Point(15, 460), .Size = New Size(140, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label18 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Gesamtauswertung", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.report_bogenalterklassen_liste = New ListBox With {.Location = New Point(15, 520), .Size = New Size(300, 100), .Visible = False}
        Me.report_fileurltxt = New TextBox With {.Location = New Point(330, 15), .Size = New Size(620, 20), .ReadOnly = True}
        Me.report_btn_print = New Button With {.Location = New Point(960, 13), .Size = New Size(68, 24), .Text = "Drucken", .Visible = False}
        Me.report_btn_savepdf = New Button With {.Location = New Point(1032, 13), .Size = New Size(68, 24), .Text = "PDF", .Visible = False}
        Me.report_btn_saveword = New Button With {.Location = New Point(1104, 13), .Size = New Size(68, 24), .Text = "Word", .Visible = False}
        Me.report_webbrowser = New WebBrowser()
        Me.report_webbrowser.Location = New Point(330, 45)
        Me.report_webbrowser.Size = New Size(850, 720)
        Me.va_menupanel = New Panel With {.Location = New Point(15, 15), .Size = New Size(305, 110)}
        Me.va_btn_neuestunier = New PictureBox With {.Location = New Point(5, 5), .Size = New Size(140, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label19 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neues Turnier", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_tunierbearbeiten = New PictureBox With {.Location = New Point(155, 5), .Size = New Size(140, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label20 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Bearbeiten", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_choosetunier = New PictureBox With {.Location = New Point(5, 55), .Size = New Size(140, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label21 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Turnier wählen", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_tunierbackup = New PictureBox With {.Location = New Point(155, 55), .Size = New Size(140, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label22 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Backup", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_tuniereditpanel = New Panel With {.Location = New Point(15, 15), .Size = New Size(305, 110), .Visible = False}
        Me.btn_tuniersave = New PictureBox With {.Location = New Point(5, 5), .Size = New Size(140, 40), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand}
        Me.Label23 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Speichern", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.btn_tunierabort = New PictureBox With {.Location = New Point(155, 5), .Size = New Size(140, 40), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand}
        Me.Label24 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Abbrechen", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_editmenupanel = New Panel With {.Location = New Point(15, 130), .Size = New Size(305, 50), .Visible = False}
        Me.va_btn_savetunier = New PictureBox With {.Location = New Point(5, 5), .Size = New Size(40, 40)}
        Me.va_btn_abort = New PictureBox With {.Location = New Point(55, 5), .Size = New Size(40, 40)}
        Me.va_veranstaltungpanel = New Panel With {.Location = New Point(334, 15), .Size = New Size(520, 290), .BorderStyle = BorderStyle.FixedSingle}
        Me.va_vapanel_headliner = New Label With {.Location = New Point(8, 6), .AutoSize = True, .Text = "Veranstaltung", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.va_vaeditcolorpanel = New Panel With {.Location = New Point(0, 30), .Size = New Size(520, 4), .BackColor = Color.Orange, .Visible = False}
        Me.Label25 = New Label With {.Location = New Point(10, 47), .AutoSize = True, .Text = "ID:"}
        Me.va_id = New TextBox With {.Location = New Point(130, 44), .Size = New Size(370, 20), .ReadOnly = True}
        Me.Label26 = New Label With {.Location = New Point(10, 76), .AutoSize = True, .Text = "Name:"}
        Me.va_name = New TextBox With {.Location = New Point(130, 73), .Size = New Size(370, 20), .ReadOnly = True}
        Me.Label27 = New Label With {.Location = New Point(10, 105), .AutoSize = True, .Text = "Ort:"}
        Me.va_ort = New TextBox With {.Location = New Point(130, 102), .Size = New Size(370, 20), .ReadOnly = True}
        Me.Label28 = New Label With {.Location = New Point(10, 134), .AutoSize = True, .Text = "Datum:"}
        Me.va_datum = New DateTimePicker With {.Location = New Point(130, 131), .Size = New Size(370, 20), .Enabled = False}
        Me.Label29 = New Label With {.Location = New Point(10, 163), .AutoSize = True, .Text = "Zusatz:"}
        Me.va_zusatz = New TextBox With {.Location = New Point(130, 160), .Size = New Size(370, 20), .ReadOnly = True}
        Me.Label30 = New Label With {.Location = New Point(10, 192), .AutoSize = True, .Text = "Veranstalter:"}
        Me.va_veranstalter = New TextBox With {.Location = New Point(130, 189), .Size = New Size(370, 20), .ReadOnly = True}
        Me.Label31 = New Label With {.Location = New Point(10, 221), .AutoSize = True, .Text = "Turnierleiter:"}
        Me.va_tunierleiter = New TextBox With {.Location = New Point(130, 218), .Size = New Size(370, 20), .ReadOnly = True}
        Me.Label32 = New Label With {.Location = New Point(10, 250), .AutoSize = True, .Text = "Schiedsrichter:"}
        Me.va_schiedsrichter = New TextBox With {.Location = New Point(130, 247), .Size = New Size(370, 20), .ReadOnly = True}
        Me.va_laenderpanel = New Panel With {.Location = New Point(15, 320), .Size = New Size(380, 450), .BorderStyle = BorderStyle.FixedSingle}
        Me.Label33 = New Label With {.Location = New Point(8, 6), .AutoSize = True, .Text = "Länder", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.va_laenderliste = New ListBox With {.Location = New Point(8, 32), .Size = New Size(240, 300)}
        Me.va_btn_addland = New PictureBox With {.Location = New Point(258, 32), .Size = New Size(90, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label34 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.btn_refresh_laender = New PictureBox With {.Location = New Point(258, 80), .Size = New Size(90, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label35 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu laden", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_savelaender = New PictureBox With {.Location = New Point(258, 128), .Size = New Size(90, 40), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label36 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Speichern", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_deletelaender = New PictureBox With {.Location = New Point(258, 176), .Size = New Size(90, 40), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label37 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Löschen", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_laender_colorpanel = New Panel With {.Location = New Point(253, 226), .Size = New Size(120, 64), .BackColor = Color.LightGreen, .Visible = False}
        Me.va_btn_laenderaddsave = New PictureBox With {.Location = New Point(5, 5), .Size = New Size(52, 36), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand, .Visible = False}
        Me.va_btn_laenderaddabort = New PictureBox With {.Location = New Point(63, 5), .Size = New Size(52, 36), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label38 = New Label With {.Location = New Point(3, 45), .AutoSize = True, .Text = "Speichern Abbruch"}
        Me.va_laender_kurz = New TextBox With {.Location = New Point(8, 345), .Size = New Size(60, 20), .Visible = False}
        Me.va_laender_name = New TextBox With {.Location = New Point(75, 345), .Size = New Size(173, 20), .Visible = False}
        Me.va_laenderkurzzeichenold = New Label With {.Location = New Point(8, 375), .AutoSize = True, .Text = "-", .Visible = False}
        Me.va_laendernameold = New Label With {.Location = New Point(75, 375), .AutoSize = True, .Text = "-", .Visible = False}
        Me.va_bogenklassenpanel = New Panel With {.Location = New Point(405, 320), .Size = New Size(380, 450), .BorderStyle = BorderStyle.FixedSingle}
        Me.Label39 = New Label With {.Location = New Point(8, 6), .AutoSize = True, .Text = "Bogenklassen", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.va_bogenklassenliste = New ListBox With {.Location = New Point(8, 32), .Size = New Size(240, 300)}
        Me.va_btn_addbogenklasse = New PictureBox With {.Location = New Point(258, 32), .Size = New Size(90, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label40 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.btn_refresh_bogenklassen = New PictureBox With {.Location = New Point(258, 80), .Size = New Size(90, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label41 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu laden", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_savebogenklassen = New PictureBox With {.Location = New Point(258, 128), .Size = New Size(90, 40), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label42 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Speichern", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_deletebogenklassen = New PictureBox With {.Location = New Point(258, 176), .Size = New Size(90, 40), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label43 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Löschen", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_bogenklasse_colorpanel = New Panel With {.Location = New Point(253, 226), .Size = New Size(120, 64), .BackColor = Color.LightGreen, .Visible = False}
        Me.va_btn_bogenklasseaddsave = New PictureBox With {.Location = New Point(5, 5), .Size = New Size(52, 36), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand, .Visible = False}
        Me.va_btn_bogenklasseaddabort = New PictureBox With {.Location = New Point(63, 5), .Size = New Size(52, 36), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label44 = New Label With {.Location = New Point(3, 45), .AutoSize = True, .Text = "Speichern Abbruch"}
        Me.va_bogenklassen_name = New TextBox With {.Location = New Point(8, 345), .Size = New Size(240, 20), .Visible = False}
        Me.va_bogenklassennameold = New Label With {.Location = New Point(8, 375), .AutoSize = True, .Text = "-", .Visible = False}
        Me.va_altersklassenpanel = New Panel With {.Location = New Point(795, 320), .Size = New Size(380, 450), .BorderStyle = BorderStyle.FixedSingle}
        Me.Label45 = New Label With {.Location = New Point(8, 6), .AutoSize = True, .Text = "Altersklassen", .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Me.va_altersklassenliste = New ListBox With {.Location = New Point(8, 32), .Size = New Size(240, 300)}
        Me.va_btn_addaltersklasse = New PictureBox With {.Location = New Point(258, 32), .Size = New Size(90, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label46 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.btn_refresh_altersklassen = New PictureBox With {.Location = New Point(258, 80), .Size = New Size(90, 40), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label47 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu laden", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_savealtersklassen = New PictureBox With {.Location = New Point(258, 128), .Size = New Size(90, 40), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label48 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Speichern", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_btn_deletealtersklassen = New PictureBox With {.Location = New Point(258, 176), .Size = New Size(90, 40), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label49 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Löschen", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.va_altersklasse_colorpanel = New Panel With {.Location = New Point(253, 226), .Size = New Size(120, 64), .BackColor = Color.LightGreen, .Visible = False}
        Me.va_btn_altersklasseaddsave = New PictureBox With {.Location = New Point(5, 5), .Size = New Size(52, 36), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand, .Visible = False}
        Me.va_btn_altersklasseaddabort = New PictureBox With {.Location = New Point(63, 5), .Size = New Size(52, 36), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label50 = New Label With {.Location = New Point(3, 45), .AutoSize = True, .Text = "Speichern Abbruch"}
        Me.va_altersklassen_name = New TextBox With {.Location = New Point(8, 345), .Size = New Size(240, 20), .Visible = False}
        Me.va_altersklassennameold = New Label With {.Location = New Point(8, 375), .AutoSize = True, .Text = "-", .Visible = False}
        Me.teilnehmer_menupanel = New Panel With {.Location = New Point(15, 15), .Size = New Size(305, 312), .BorderStyle = BorderStyle.FixedSingle}
        Me.teilnehmer_editmenupanel = New Panel With {.Location = New Point(0, 0), .Size = New Size(303, 310), .BackColor = Color.White, .Visible = False}
        Me.person_save = New PictureBox With {.Location = New Point(10, 20), .Size = New Size(64, 50), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand}
        Me.Label51 = New Label With {.Location = New Point(10, 75), .AutoSize = True, .Text = "Speichern"}
        Me.person_delete = New PictureBox With {.Location = New Point(83, 20), .Size = New Size(64, 50), .BackColor = Color.IndianRed, .Cursor = Cursors.Hand}
        Me.Label52 = New Label With {.Location = New Point(83, 75), .AutoSize = True, .Text = "Löschen"}
        Me.person_urkunde = New PictureBox With {.Location = New Point(156, 20), .Size = New Size(64, 50), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label53 = New Label With {.Location = New Point(156, 75), .AutoSize = True, .Text = "Urkunde"}
        Me.person_abort = New PictureBox With {.Location = New Point(229, 20), .Size = New Size(64, 50), .BackColor = Color.Gray, .Cursor = Cursors.Hand}
        Me.Label54 = New Label With {.Location = New Point(229, 75), .AutoSize = True, .Text = "Abbrechen"}
        Me.teilnehmer_newmenupanel = New Panel With {.Location = New Point(0, 0), .Size = New Size(303, 310), .BackColor = Color.White, .Visible = False}
        Me.person_addbtn = New PictureBox With {.Location = New Point(10, 20), .Size = New Size(64, 50), .BackColor = Color.SeaGreen, .Cursor = Cursors.Hand}
        Me.Label55 = New Label With {.Location = New Point(10, 75), .AutoSize = True, .Text = "Anlegen"}
        Me.person_newabort = New PictureBox With {.Location = New Point(83, 20), .Size = New Size(64, 50), .BackColor = Color.Gray, .Cursor = Cursors.Hand}
        Me.Label56 = New Label With {.Location = New Point(83, 75), .AutoSize = True, .Text = "Abbrechen"}
        Me.teilnehmer_btn_add = New PictureBox With {.Location = New Point(10, 20), .Size = New Size(64, 50), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.teilnehmer_addlable = New Label With {.Location = New Point(10, 75), .AutoSize = True, .Text = "Hinzufügen"}
        Me.teilnehmer_btn_change = New PictureBox With {.Location = New Point(83, 20), .Size = New Size(64, 50), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.teilnehmer_changelable = New Label With {.Location = New Point(83, 75), .AutoSize = True, .Text = "Ändern"}
        Me.teilnehmer_btn_import = New PictureBox With {.Location = New Point(156, 20), .Size = New Size(64, 50), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.teilnehmer_importlable = New Label With {.Location = New Point(156, 75), .AutoSize = True, .Text = "Importieren"}
        Me.teilnehmer_btn_export = New PictureBox With {.Location = New Point(229, 20), .Size = New Size(64, 50), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.teilnehmer_exportlable = New Label With {.Location = New Point(229, 75), .AutoSize = True, .Text = "Exportieren"}
        Me.teilnehmer_personenpanel = New Panel With {.Location = New Point(15, 346), .Size = New Size(305, 150), .BorderStyle = BorderStyle.FixedSingle}
        Me.teilnehmer_personenliste = New ListBox With {.Location = New Point(5, 5), .Size = New Size(293, 138)}
        Me.teilnehmer_verwaltungspanel = New Panel With {.Location = New Point(334, 15), .Size = New Size(850, 481), .BorderStyle = BorderStyle.FixedSingle}
        Me.Label57 = New Label With {.Location = New Point(9, 7), .AutoSize = True, .Text = "Teilnehmerliste", .Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold)}
        Me.teilnehmer_datagridrefresh = New PictureBox With {.Location = New Point(749, 2), .Size = New Size(90, 22), .BackColor = Color.SteelBlue, .Cursor = Cursors.Hand}
        Me.Label58 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Neu laden", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.teilnehmer_datagrid = New DataGridView With {.Location = New Point(9, 27), .Size = New Size(830, 444), .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        Me.teilnehmer_bearbeitenpanel = New Panel With {.Location = New Point(334, 15), .Size = New Size(850, 312), .BorderStyle = BorderStyle.FixedSingle, .Visible = False}
        Me.teilnehmer_bearbeitungsmode_colorpanel = New Panel With {.Location = New Point(0, 0), .Size = New Size(848, 28), .BackColor = Color.Orange, .Visible = False}
        Me.lbl_teilnehmer_headliner = New Label With {.Location = New Point(6, 6), .AutoSize = True, .Text = "Teilnehmer bearbeiten", .Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold)}
        Me.person_endedit = New PictureBox With {.Location = New Point(700, 2), .Size = New Size(144, 24), .BackColor = Color.Gray, .Cursor = Cursors.Hand, .Visible = False}
        Me.Label59 = New Label With {.Location = New Point(4, 4), .AutoSize = True, .Text = "Bearbeitung beenden", .ForeColor = Color.White, .BackColor = Color.Transparent, .Enabled = False}
        Me.GroupBox1 = New GroupBox With {.Location = New Point(5, 32), .Size = New Size(300, 272), .Text = "Person"}
        Me.Label60 = New Label With {.Location = New Point(8, 25), .AutoSize = True, .Text = "ID:"}
        Me.person_id = New TextBox With {.Location = New Point(95, 22), .Size = New Size(195, 20), .ReadOnly = True}
        Me.Label61 = New Label With {.Location = New Point(8, 58), .AutoSize = True, .Text = "Vorname*:"}
        Me.person_vorname = New TextBox With {.Location = New Point(95, 55), .Size = New Size(195, 20)}
        Me.Label62 = New Label With {.Location = New Point(8, 91), .AutoSize = True, .Text = "Nachname*:"}
        Me.person_nachname = New TextBox With {.Location = New Point(95, 88), .Size = New Size(195, 20)}
        Me.Label63 = New Label With {.Location = New Point(8, 124), .AutoSize = True, .Text = "Verein*:"}
        Me.person_verein = New TextBox With {.Location = New Point(95, 121), .Size = New Size(195, 20)}
        Me.Label64 = New Label With {.Location = New Point(8, 157), .AutoSize = True, .Text = "Land*:"}
        Me.person_land = New ComboBox With {.Location = New Point(95, 154), .Size = New Size(195, 21)}
        Me.Label65 = New Label With {.Location = New Point(8, 190), .AutoSize = True, .Text = "E-Mail:"}
        Me.person_email = New TextBox With {.Location = New Point(95, 187), .Size = New Size(195, 20)}
        Me.Label66 = New Label With {.Location = New Point(8, 223), .AutoSize = True, .Text = "Mobile:"}
        Me.person_mobile = New TextBox With {.Location = New Point(95, 220), .Size = New Size(195, 20)}
        Me.GroupBox2 = New GroupBox With {.Location = New Point(312, 32), .Size = New Size(260, 120), .Text = "Klassen"}
        Me.Label67 = New Label With {.Location = New Point(8, 25), .AutoSize = True, .Text = "Bogenklasse*:"}
        Me.person_bogenklasse = New ComboBox With {.Location = New Point(100, 22), .Size = New Size(150, 21)}
        Me.Label68 = New Label With {.Location = New Point(8, 55), .AutoSize = True, .Text = "Altersklasse*:"}
        Me.person_altersklasse = New ComboBox With {.Location = New Point(100, 52), .Size = New Size(150, 21)}
        Me.Label69 = New Label With {.Location = New Point(8, 85), .AutoSize = True, .Text = "Gruppe:"}
        Me.person_gruppe = New TextBox With {.Location = New Point(100, 82), .Size = New Size(150, 20)}
        Me.person_lizenz = New CheckBox With {.Location = New Point(315, 158), .AutoSize = True, .Text = "Lizenz"}
        Me.person_gast = New CheckBox With {.Location = New Point(380, 158), .AutoSize = True, .Text = "Gast"}
        Me.person_aktiv = New CheckBox With {.Location = New Point(445, 158), .AutoSize = True, .Text = "aktiv"}
        Me.person_bezahlt = New CheckBox With {.Location = New Point(510, 158), .AutoSize = True, .Text = "bezahlt"}
        Me.person_bezahlungspanel = New GroupBox With {.Location = New Point(312, 185), .Size = New Size(260, 60), .Text = "bezahlt am / Summe", .Visible = False}
        Me.person_bezahltam = New DateTimePicker With {.Location = New Point(8, 25), .Size = New Size(150, 20), .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd.MM.yyyy HH:mm:ss"}
        Me.person_bezahltsumme = New TextBox With {.Location = New Point(165, 25), .Size = New Size(85, 20)}
        Me.GroupBox5 = New GroupBox With {.Location = New Point(580, 32), .Size = New Size(262, 60), .Text = "20er / 18er / Total"}
        Me.person_20 = New TextBox With {.Location = New Point(8, 25), .Size = New Size(78, 20)}
        Me.person_18 = New TextBox With {.Location = New Point(92, 25), .Size = New Size(78, 20)}
        Me.person_total = New TextBox With {.Location = New Point(176, 25), .Size = New Size(78, 20)}
        Me.GroupBox4 = New GroupBox With {.Location = New Point(580, 100), .Size = New Size(262, 90), .Text = "Veranstaltung (ID / Name)"}
        Me.person_veranstaltungid = New TextBox With {.Location = New Point(8, 25), .Size = New Size(50, 20), .ReadOnly = True}
        Me.person_veranstaltungname = New TextBox With {.Location = New Point(64, 25), .Size = New Size(188, 20), .ReadOnly = True}
        Me.Label70 = New Label With {.Location = New Point(8, 60), .AutoSize = True, .Text = "Geändert:"}
        Me.person_modifydate = New TextBox With {.Location = New Point(80, 57), .Size = New Size(172, 20), .ReadOnly = True}
        Me.adm_aktiveveranstaltung_liste = New ListBox With {.Location = New Point(15, 15), .Size = New Size(185, 300), .HorizontalScrollbar = True}
        Me.adm_alleveranstaltungen_liste = New ListBox With {.Location = New Point(210, 15), .Size = New Size(185, 300), .HorizontalScrollbar = True}
        Me.adm_laender_liste = New ListBox With {.Location = New Point(405, 15), .Size = New Size(185, 300), .HorizontalScrollbar = True}
        Me.adm_bogenklassen_liste = New ListBox With {.Location = New Point(600, 15), .Size = New Size(185, 300), .HorizontalScrollbar = True}
        Me.adm_altersklassen_liste = New ListBox With {.Location = New Point(795, 15), .Size = New Size(185, 300), .HorizontalScrollbar = True}
        Me.adm_personen_liste = New ListBox With {.Location = New Point(990, 15), .Size = New Size(185, 300), .HorizontalScrollbar = True}
        Me.adm_active_veranstaltung_id = New TextBox With {.Location = New Point(15, 330), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_name = New TextBox With {.Location = New Point(210, 330), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_ort = New TextBox With {.Location = New Point(405, 330), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_datum = New TextBox With {.Location = New Point(600, 330), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_zusatz = New TextBox With {.Location = New Point(795, 330), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_veranstalter = New TextBox With {.Location = New Point(15, 356), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_tunierleiter = New TextBox With {.Location = New Point(210, 356), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_schiedsrichter = New TextBox With {.Location = New Point(405, 356), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_grafikpfad = New TextBox With {.Location = New Point(600, 356), .Size = New Size(185, 20)}
        Me.adm_active_veranstaltung_modifydate = New TextBox With {.Location = New Point(795, 356), .Size = New Size(185, 20)}
        Me.tab_admin.Controls.AddRange(New Control() {Me.adm_aktiveveranstaltung_liste, Me.adm_alleveranstaltungen_liste, Me.adm_laender_liste, Me.adm_bogenklassen_liste, Me.adm_altersklassen_liste, Me.adm_personen_liste, Me.adm_active_veranstaltung_id, Me.adm_active_veranstaltung_name, Me.adm_active_veranstaltung_ort, Me.adm_active_veranstaltung_datum, Me.adm_active_veranstaltung_zusatz, Me.adm_active_veranstaltung_veranstalter, Me.adm_active_veranstaltung_tunierleiter, Me.adm_active_veranstaltung_schiedsrichter, Me.adm_active_veranstaltung_grafikpfad, Me.adm_active_veranstaltung_modifydate})
        Me.GroupBox4.Controls.AddRange(New Control() {Me.person_veranstaltungid, Me.person_veranstaltungname, Me.Label70, Me.person_modifydate})
        Me.GroupBox5.Controls.AddRange(New Control() {Me.person_20, Me.person_18, Me.person_total})
        Me.person_bezahlungspanel.Controls.AddRange(New Control() {Me.person_bezahltam, Me.person_bezahltsumme})
        Me.GroupBox2.Controls.AddRange(New Control() {Me.Label67, Me.person_bogenklasse, Me.Label68, Me.person_altersklasse, Me.Label69, Me.person_gruppe})
        Me.GroupBox1.Controls.AddRange(New Control() {Me.Label60, Me.person_id, Me.Label61, Me.person_vorname, Me.Label62, Me.person_nachname, Me.Label63, Me.person_verein, Me.Label64, Me.person_land, Me.Label65, Me.person_email, Me.Label66, Me.person_mobile})
        Me.person_endedit.Controls.AddRange(New Control() {Me.Label59})
        Me.teilnehmer_bearbeitungsmode_colorpanel.Controls.AddRange(New Control() {Me.lbl_teilnehmer_headliner, Me.person_endedit})
        Me.teilnehmer_bearbeitenpanel.Controls.AddRange(New Control() {Me.teilnehmer_bearbeitungsmode_colorpanel, Me.GroupBox1, Me.GroupBox2, Me.person_lizenz, Me.person_gast, Me.person_aktiv, Me.person_bezahlt, Me.person_bezahlungspanel, Me.GroupBox5, Me.GroupBox4})
        Me.teilnehmer_datagridrefresh.Controls.AddRange(New Control() {Me.Label58})
        Me.teilnehmer_verwaltungspanel.Controls.AddRange(New Control() {Me.Label57, Me.teilnehmer_datagridrefresh, Me.teilnehmer_datagrid})
        Me.teilnehmer_personenpanel.Controls.AddRange(New Control() {Me.teilnehmer_personenliste})
        Me.teilnehmer_newmenupanel.Controls.AddRange(New Control() {Me.person_addbtn, Me.Label55, Me.person_newabort, Me.Label56})
        Me.teilnehmer_editmenupanel.Controls.AddRange(New Control() {Me.person_save, Me.Label51, Me.person_delete, Me.Label52, Me.person_urkunde, Me.Label53, Me.person_abort, Me.Label54})
        Me.teilnehmer_menupanel.Controls.AddRange(New Control() {Me.teilnehmer_editmenupanel, Me.teilnehmer_newmenupanel, Me.teilnehmer_btn_add, Me.teilnehmer_addlable, Me.teilnehmer_btn_change, Me.teilnehmer_changelable, Me.teilnehmer_btn_import, Me.teilnehmer_importlable, Me.teilnehmer_btn_export, Me.teilnehmer_exportlable})
        Me.tab_teilnehmer.Controls.AddRange(New Control() {Me.teilnehmer_menupanel, Me.teilnehmer_personenpanel, Me.teilnehmer_verwaltungspanel, Me.teilnehmer_bearbeitenpanel})
        Me.va_altersklasse_colorpanel.Controls.AddRange(New Control() {Me.va_btn_altersklasseaddsave, Me.va_btn_altersklasseaddabort, Me.Label50})
        Me.va_btn_deletealtersklassen.Controls.AddRange(New Control() {Me.Label49})
        Me.va_btn_savealtersklassen.Controls.AddRange(New Control() {Me.Label48})
        Me.btn_refresh_altersklassen.Controls.AddRange(New Control() {Me.Label47})
        Me.va_btn_addaltersklasse.Controls.AddRange(New Control() {Me.Label46})
        Me.va_altersklassenpanel.Controls.AddRange(New Control() {Me.Label45, Me.va_altersklassenliste, Me.va_btn_addaltersklasse, Me.btn_refresh_altersklassen, Me.va_btn_savealtersklassen, Me.va_btn_deletealtersklassen, Me.va_altersklasse_colorpanel, Me.va_altersklassen_name, Me.va_altersklassennameold})
        Me.va_bogenklasse_colorpanel.Controls.AddRange(New Control() {Me.va_btn_bogenklasseaddsave, Me.va_btn_bogenklasseaddabort, Me.Label44})
        Me.va_btn_deletebogenklassen.Controls.AddRange(New Control() {Me.Label43})
        Me.va_btn_savebogenklassen.Controls.AddRange(New Control() {Me.Label42})
        Me.btn_refresh_bogenklassen.Controls.AddRange(New Control() {Me.Label41})
        Me.va_btn_addbogenklasse.Controls.AddRange(New Control() {Me.Label40})
        Me.va_bogenklassenpanel.Controls.AddRange(New Control() {Me.Label39, Me.va_bogenklassenliste, Me.va_btn_addbogenklasse, Me.btn_refresh_bogenklassen, Me.va_btn_savebogenklassen, Me.va_btn_deletebogenklassen, Me.va_bogenklasse_colorpanel, Me.va_bogenklassen_name, Me.va_bogenklassennameold})
        Me.va_laender_colorpanel.Controls.AddRange(New Control() {Me.va_btn_laenderaddsave, Me.va_btn_laenderaddabort, Me.Label38})
        Me.va_btn_deletelaender.Controls.AddRange(New Control() {Me.Label37})
        Me.va_btn_savelaender.Controls.AddRange(New Control() {Me.Label36})
        Me.btn_refresh_laender.Controls.AddRange(New Control() {Me.Label35})
        Me.va_btn_addland.Controls.AddRange(New Control() {Me.Label34})
        Me.va_laenderpanel.Controls.AddRange(New Control() {Me.Label33, Me.va_laenderliste, Me.va_btn_addland, Me.btn_refresh_laender, Me.va_btn_savelaender, Me.va_btn_deletelaender, Me.va_laender_colorpanel, Me.va_laender_kurz, Me.va_laender_name, Me.va_laenderkurzzeichenold, Me.va_laendernameold})
        Me.va_veranstaltungpanel.Controls.AddRange(New Control() {Me.va_vapanel_headliner, Me.va_vaeditcolorpanel, Me.Label25, Me.va_id, Me.Label26, Me.va_name, Me.Label27, Me.va_ort, Me.Label28, Me.va_datum, Me.Label29, Me.va_zusatz, Me.Label30, Me.va_veranstalter, Me.Label31, Me.va_tunierleiter, Me.Label32, Me.va_schiedsrichter})
        Me.va_editmenupanel.Controls.AddRange(New Control() {Me.va_btn_savetunier, Me.va_btn_abort})
        Me.btn_tunierabort.Controls.AddRange(New Control() {Me.Label24})
        Me.btn_tuniersave.Controls.AddRange(New Control() {Me.Label23})
        Me.va_tuniereditpanel.Controls.AddRange(New Control() {Me.btn_tuniersave, Me.btn_tunierabort})
        Me.va_btn_tunierbackup.Controls.AddRange(New Control() {Me.Label22})
        Me.va_btn_choosetunier.Controls.AddRange(New Control() {Me.Label21})
        Me.va_btn_tunierbearbeiten.Controls.AddRange(New Control() {Me.Label20})
        Me.va_btn_neuestunier.Controls.AddRange(New Control() {Me.Label19})
        Me.va_menupanel.Controls.AddRange(New Control() {Me.va_btn_neuestunier, Me.va_btn_tunierbearbeiten, Me.va_btn_choosetunier, Me.va_btn_tunierbackup})
        Me.tab_veranstaltung.Controls.AddRange(New Control() {Me.va_menupanel, Me.va_tuniereditpanel, Me.va_editmenupanel, Me.va_veranstaltungpanel, Me.va_laenderpanel, Me.va_bogenklassenpanel, Me.va_altersklassenpanel})
        Me.report_auswertung_gesamt.Controls.AddRange(New Control() {Me.Label18})
        Me.tab_auswertung.Controls.AddRange(New Control() {Me.Label17, Me.report_auswertungliste, Me.report_auswertung_gesamt, Me.report_bogenalterklassen_liste, Me.report_fileurltxt, Me.report_btn_print, Me.report_btn_savepdf, Me.report_btn_saveword, Me.report_webbrowser})
        Me.dashboard_skillboard_save.Controls.AddRange(New Control() {Me.Label16})
        Me.dahsboard_skillboard_refresh.Controls.AddRange(New Control() {Me.Label15})
        Me.tab_dashboard.Controls.AddRange(New Control() {Me.Label7, Me.Label8, Me.dash_va_name, Me.Label9, Me.dash_va_ort, Me.dash_va_datum, Me.Label10, Me.dash_va_veranstalter, Me.Label11, Me.dash_va_tunierleiter, Me.dash_va_schiedsrichter, Me.Label12, Me.dash_va_aktiveteilnehmer, Me.dash_va_gäste, Me.Label13, Me.dahsboard_personen_liste, Me.Label14, Me.dahsboard_skillboard_refresh, Me.dashboard_skillboard_save, Me.skillboard, Me.skillboard_initiator_value, Me.dash_vornachname_personsearch_liste})
        Me.main_tabcontrol.Controls.AddRange(New Control() {Me.tab_dashboard, Me.tab_auswertung, Me.tab_veranstaltung, Me.tab_teilnehmer, Me.tab_einstellungen, Me.tab_help, Me.tab_update, Me.tab_formload, Me.tab_admin})
        Me.dash_search_picbox.Controls.AddRange(New Control() {Me.Label6})
        Me.btn_einstellungen.Controls.AddRange(New Control() {Me.Label5})
        Me.btn_teilnehmer.Controls.AddRange(New Control() {Me.Label4})
        Me.btn_veranstaltung.Controls.AddRange(New Control() {Me.Label3})
        Me.btn_auswertung.Controls.AddRange(New Control() {Me.Label2})
        Me.btn_dashboard.Controls.AddRange(New Control() {Me.Label1})
        Me.Panel2.Controls.AddRange(New Control() {Me.pagename, Me.btn_dashboard, Me.btn_auswertung, Me.btn_veranstaltung, Me.btn_teilnehmer, Me.btn_einstellungen, Me.btn1_on, Me.btn2_on, Me.btn3_on, Me.btn4_on, Me.btn5_on, Me.dashboard_search, Me.dash_search_picbox, Me.btn_help, Me.btn_update, Me.btn_admin, Me.btn_close})
        Me.Controls.AddRange(New Control() {Me.Panel2, Me.main_tabcontrol})
        'Unter Mono löst ein Doppelklick im Grid nur CellDoubleClick aus, nicht CellContentDoubleClick, und in
        'einer ListBox kein DoubleClick, nur MouseUp mit Clicks = 2 (nach der Auswahl).
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            AddHandler Me.teilnehmer_datagrid.CellDoubleClick, AddressOf Me.teilnehmer_datagrid_CellContentDoubleClick
            AddHandler Me.va_laenderliste.MouseUp, Sub(s, e) If e.Clicks = 2 Then va_laenderliste_DoubleClick(s, e)
            AddHandler Me.va_bogenklassenliste.MouseUp, Sub(s, e) If e.Clicks = 2 Then va_bogenklassenliste_DoubleClick(s, e)
            AddHandler Me.va_altersklassenliste.MouseUp, Sub(s, e) If e.Clicks = 2 Then va_altersklassenliste_DoubleClick(s, e)
            AddHandler Me.report_auswertungliste.MouseUp, Sub(s, e) If e.Clicks = 2 Then report_auswertungliste_DoubleClick(s, e)
        End If
        Me.ClientSize = New Size(1400, 790)
        Me.Name = "mainform"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "3D Skillboard"
    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents btn_dashboard As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dashboard_search As TextBox
    Friend WithEvents btn_veranstaltung As PictureBox
    Friend WithEvents btn_auswertung As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents btn_teilnehmer As PictureBox
    Friend WithEvents btn_einstellungen As PictureBox
    Friend WithEvents dash_search_picbox As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents pagename As Label
    Friend WithEvents btn5_on As Label
    Friend WithEvents btn4_on As Label
    Friend WithEvents btn3_on As Label
    Friend WithEvents btn2_on As Label
    Friend WithEvents btn1_on As Label
    Friend WithEvents btn_close As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents btn_update As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btn_help As Label
    Friend WithEvents main_tabcontrol As TabControl
    Friend WithEvents tab_dashboard As TabPage
    Friend WithEvents tab_auswertung As TabPage
    Friend WithEvents tab_veranstaltung As TabPage
    Friend WithEvents tab_teilnehmer As TabPage
    Friend WithEvents tab_einstellungen As TabPage
    Friend WithEvents tab_help As TabPage
    Friend WithEvents tab_update As TabPage
    Friend WithEvents tab_formload As TabPage
    Friend WithEvents tab_admin As TabPage
    Friend WithEvents dash_tunierpanel As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents dash_personenpanel As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents dahsboard_tunier_goto As PictureBox
    Friend WithEvents dahsboard_tunier_refresh As PictureBox
    Friend WithEvents dahsboard_personen_refresh As PictureBox
    Friend WithEvents dahsboard_personen_goto As PictureBox
    Friend WithEvents dahsboard_skillboard_refresh As PictureBox
    Friend WithEvents dahsboard_personen_liste As ListBox
    Friend WithEvents dahsboard_personen_sortieren As ComboBox
    Friend WithEvents skillboard As DataGridView
    Friend WithEvents adm_aktiveveranstaltung_liste As ListBox
    Friend WithEvents adm_alleveranstaltungen_liste As ListBox
    Friend WithEvents adm_personen_liste As ListBox
    Friend WithEvents adm_altersklassen_liste As ListBox
    Friend WithEvents adm_bogenklassen_liste As ListBox
    Friend WithEvents adm_laender_liste As ListBox
    Friend WithEvents adm_active_veranstaltung_name As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents adm_active_veranstaltung_id As TextBox
    Friend WithEvents btn_admin As Label
    Friend WithEvents dash_va_grafik As PictureBox
    Friend WithEvents dash_va_datum As Label
    Friend WithEvents dash_va_ort As Label
    Friend WithEvents dash_va_name As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
End Class
