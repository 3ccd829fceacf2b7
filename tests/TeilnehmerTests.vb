''' <summary>
''' Covers the participant page and the dashboard skillboard against the personen table. It tests
''' creating, editing, deleting and cancelling through the edit panel, the required-field check, the
''' payment panel toggle, and scores typed into the skillboard. Each test starts with one stored
''' participant and checks both the database, read through Abfrage, and the grids. Values are
''' entered through control text and button clicks so that the window's own handlers run.
''' </summary>
Public Class TeilnehmerTests
    Inherits TestBasis

    Private Function Teilnehmerseite() As mainform
        Dim m = Hauptfenster()
        Klick(m.btn_teilnehmer)
        Return m
    End Function

    ''' <summary>
    ''' Fills the six required fields; country, bow class and age class use entries from the
    ''' starting data.
    ''' </summary>
    Private Shared Sub Eingeben(m As mainform, vorname As String, nachname As String, verein As String)
        m.person_vorname.Text = vorname
        m.person_nachname.Text = nachname
        m.person_verein.Text = verein
        m.person_land.Text = "W-Wien"
        m.person_bogenklasse.Text = "Bogenklasse 1"
        m.person_altersklasse.Text = "Altersklasse 1"
    End Sub

    <Fact>
    Sub Neuer_Teilnehmer_wird_angelegt_und_im_Grid_gezeigt()
        Dim m = Teilnehmerseite()
        ' Add switches the panel into new mode, which shows in the headline, a green colour and
        ' the new-entry buttons.
        Klick(m.teilnehmer_btn_add)
        Assert.Equal("Teilnehmer NEU", m.lbl_teilnehmer_headliner.Text)
        Assert.Equal(Color.LightGreen, m.teilnehmer_bearbeitungsmode_colorpanel.BackColor)
        Assert.True(m.teilnehmer_newmenupanel.Visible)
        Eingeben(m, "Jörg", "Öllinger", "BSV Graz")
        m.person_gruppe.Text = "A"
        m.person_lizenz.Checked = True
        m.person_aktiv.Checked = True
        m.person_bezahlt.Checked = True
        ' The date is stored with a time part, which the expected row shows as midnight in
        ' dd.MM.yyyy HH:mm:ss form.
        m.person_bezahltam.Value = New Date(2026, 12, 1)
        m.person_bezahltsumme.Text = "25"
        m.person_email.Text = "joerg@example.at"
        m.person_mobile.Text = "0664 1"
        ' Only the twenty field is filled; eighteen and total stay empty and are stored as 0.
        m.person_20.Text = "3"
        Klick(m.person_addbtn)

        Assert.Equal("Teilnehmer erfolgreich angelegt.", Meldungen.Single)
        ' Columns are compared in SELECT order. The new row gets id 2, after the starting row.
        Assert.Equal({"Jörg|Öllinger|BSV Graz|W-Wien|Bogenklasse 1|Altersklasse 1|A|1|0|1|1|01.12.2026 00:00:00|25|joerg@example.at|0664 1|3|0|0|1"},
                     Abfrage("SELECT vorname, nachname, verein, land, bogenklasse, altersklasse, gruppe, lizenz, gast, aktiv, bezahlt, bezahlt_datum, bezahlt_summe, email, mobile, twenty, eighteen, total, veranstaltung FROM personen WHERE id = 2"))
        Assert.Equal(2, m.teilnehmer_datagrid.Rows.Count)
        Assert.False(m.teilnehmer_bearbeitenpanel.Visible)
        Assert.True(m.teilnehmer_verwaltungspanel.Visible)
    End Sub

    <Fact>
    Sub Fehlendes_Pflichtfeld_speichert_nichts_und_Abbruch_verlaesst_den_Modus()
        Dim m = Teilnehmerseite()
        ' Each pass blanks one required field. Every pass must fail with the same error and is
        ' left with the abort button, so the result is six errors and still only one stored row.
        For Each leer As Control In {m.person_vorname, m.person_nachname, m.person_verein, m.person_land, m.person_bogenklasse, m.person_altersklasse}
            Klick(m.teilnehmer_btn_add)
            Eingeben(m, "Max", "Muster", "BSV")
            leer.Text = ""
            Klick(m.person_addbtn)
            Assert.StartsWith("ERROR: Ein oder Mehr notwendige Felder sind leer.", Meldungen.Last)
            Klick(m.person_newabort)
        Next
        Assert.Equal(6, Meldungen.Count)
        Assert.Single(Abfrage("SELECT id FROM personen"))
        Assert.False(m.teilnehmer_newmenupanel.Visible)
        ' Abort clears the form and restores the edit headline.
        Assert.Equal("", m.person_vorname.Text)
        Assert.Equal("Teilnehmer bearbeiten", m.lbl_teilnehmer_headliner.Text)
    End Sub

    <Fact>
    Sub Doppelklick_oeffnet_Bearbeitung_mit_allen_Feldern_und_Speichern_schreibt()
        Dim m = Teilnehmerseite()
        ' Optional values are set directly in the table, then the grid is refreshed so that the
        ' double click loads them.
        Abfrage("UPDATE personen SET bezahlt = 1, bezahlt_datum = '02.12.2026 00:00:00', bezahlt_summe = '30', gruppe = 'B', twenty = 4, eighteen = 2, total = 280")
        Klick(m.teilnehmer_datagridrefresh)
        TeilnehmerDoppelklick(m, 0)

        ' While a row is open the management panel sits lower; it must return to its start
        ' position when editing ends.
        Assert.Equal(New Point(334, 346), m.teilnehmer_verwaltungspanel.Location)
        Assert.Equal({"1", "Dummy", "Person1", "Dummy Verein", "W-Wien", "Bogenklasse 1", "Altersklasse 1", "B", "dummy@person.net", "+43 (0) 123 45 67 890", "30", "4", "2", "280", "1"},
                     {m.person_id.Text, m.person_vorname.Text, m.person_nachname.Text, m.person_verein.Text, m.person_land.Text, m.person_bogenklasse.Text, m.person_altersklasse.Text, m.person_gruppe.Text, m.person_email.Text, m.person_mobile.Text, m.person_bezahltsumme.Text, m.person_20.Text, m.person_18.Text, m.person_total.Text, m.person_veranstaltungid.Text})
        ' Order: licence, guest, active, paid.
        Assert.Equal({True, False, True, True}, {m.person_lizenz.Checked, m.person_gast.Checked, m.person_aktiv.Checked, m.person_bezahlt.Checked})
        Assert.True(m.person_bezahlungspanel.Visible)
        ' Only the date part is compared.
        Assert.Equal(New Date(2026, 12, 2), m.person_bezahltam.Value.Date)
        Assert.NotEqual("", m.person_modifydate.Text)

        ' Club, guest flag and total are changed. The paid sum loaded into the form must be
        ' written back unchanged.
        m.person_verein.Text = "BSV Leoben"
        m.person_gast.Checked = True
        m.person_total.Text = "290"
        Klick(m.person_save)
        Assert.Equal("Teilnehmer erfolgreich gespeichert.", Meldungen.Last)
        Assert.Equal({"BSV Leoben|1|290|30"}, Abfrage("SELECT verein, gast, total, bezahlt_summe FROM personen"))
        Assert.Equal("BSV Leoben", m.teilnehmer_datagrid.Rows(0).Cells(3).Value)
        Assert.False(m.teilnehmer_editmenupanel.Visible)

        ' A NULL email must load as an empty box and leave the next field unaffected.
        Abfrage("UPDATE personen SET email = NULL")
        Klick(m.teilnehmer_datagridrefresh)
        TeilnehmerDoppelklick(m, 0)
        Assert.Equal({"", "+43 (0) 123 45 67 890"}, {m.person_email.Text, m.person_mobile.Text})
    End Sub

    <Fact>
    Sub Loeschen_nur_nach_Ja_und_Abbruch_leert_das_Formular()
        Dim m = Teilnehmerseite()
        TeilnehmerDoppelklick(m, 0)
        ' A No answer keeps the row.
        Antworte(DialogResult.No)
        Klick(m.person_delete)
        Assert.Single(Abfrage("SELECT id FROM personen"))

        TeilnehmerDoppelklick(m, 0)
        ' Abort clears the form and hides the edit buttons. End edit only hides itself and moves
        ' the panel back.
        Klick(m.person_abort)
        Assert.Equal("", m.person_vorname.Text)
        Assert.False(m.teilnehmer_editmenupanel.Visible)
        TeilnehmerDoppelklick(m, 0)
        Klick(m.person_endedit)
        Assert.False(m.person_endedit.Visible)
        Assert.Equal(New Point(334, 15), m.teilnehmer_verwaltungspanel.Location)

        TeilnehmerDoppelklick(m, 0)
        Antworte(DialogResult.Yes)
        Klick(m.person_delete)
        Assert.Empty(Abfrage("SELECT id FROM personen"))
        Assert.Equal(0, m.teilnehmer_datagrid.Rows.Count)
    End Sub

    <Fact>
    Sub Bezahlt_zeigt_und_verbirgt_die_Bezahlung()
        Dim m = Teilnehmerseite()
        TeilnehmerDoppelklick(m, 0)
        Assert.False(m.person_bezahlungspanel.Visible)
        m.person_bezahlt.Checked = True
        Assert.True(m.person_bezahlungspanel.Visible)
        m.person_bezahlt.Checked = False
        Assert.False(m.person_bezahlungspanel.Visible)
    End Sub

    ''' <summary>
    ''' Types through the grid's editing control and commits with EndEdit, so the same cell events
    ''' fire as for a user edit. The column is addressed by name.
    ''' </summary>
    Private Shared Sub Tippen(m As mainform, zeile As Integer, spalte As String, wert As String)
        m.skillboard.CurrentCell = m.skillboard.Rows(zeile).Cells(spalte)
        m.skillboard.BeginEdit(True)
        m.skillboard.EditingControl.Text = wert
        m.skillboard.EndEdit()
    End Sub

    <Fact>
    Sub Skillboard_speichert_getippte_Wertung_sofort_und_Speichern_alle_Zeilen()
        Dim m = Hauptfenster()
        ' Each committed cell is written at once; the earlier total survives the later twenty
        ' edit.
        Tippen(m, 0, "total", "310")
        Tippen(m, 0, "twenty", "7")
        Assert.Equal({"7|0|310"}, Abfrage("SELECT twenty, eighteen, total FROM personen"))
        ' Only the score columns stay editable.
        Assert.Equal({"id", "vorname", "nachname", "bogenklasse", "altersklasse"}, m.skillboard.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.ReadOnly).Select(Function(c) c.Name))

        Abfrage("UPDATE personen SET eighteen = 5")
        Klick(m.dahsboard_skillboard_refresh)
        ' The refreshed cell holds a Long, so the expected value needs the L suffix to compare
        ' equal.
        Assert.Equal(5L, m.skillboard.Rows(0).Cells("eighteen").Value)
        Assert.Equal({"7|5|310"}, Abfrage("SELECT twenty, eighteen, total FROM personen"))

        Abfrage("UPDATE personen SET total = 0")
        ' Save writes every grid row back, so the zero written directly to the table is replaced
        ' by the grid's 310.
        Klick(m.dashboard_skillboard_save)
        Assert.Equal("Skillboard erfolgreich gespeichert.", Meldungen.Last)
        Assert.Equal({"7|5|310"}, Abfrage("SELECT twenty, eighteen, total FROM personen"))

        Klick(m.btn_teilnehmer)
        ' Column 18 of the participant grid holds the total.
        Assert.Equal(310L, m.teilnehmer_datagrid.Rows(0).Cells(18).Value)
    End Sub
End Class
