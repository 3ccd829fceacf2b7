''' <summary>
''' Checks the main window: what it loads at start from the starting data and from a report file
''' placed beside the executable, how the menu pictures switch tabs and page titles, the prompt when
''' leaving an open participant edit, and the dashboard search. Which menu button counts as active
''' is decided by comparing one pixel of its picture with the same pixel of the dashboard's on
''' image.
''' </summary>
Public Class MainformTests
    Inherits TestBasis

    ''' <summary>
    ''' Samples one pixel. The CType throws if the picture does not hold a Bitmap.
    ''' </summary>
    Private Shared Function Farbe(bild As PictureBox) As Color
        Return CType(bild.Image, Bitmap).GetPixel(5, 5)
    End Function

    ''' <summary>
    ''' Every menu button is compared against this colour, so the on images must all share it at
    ''' this pixel.
    ''' </summary>
    Private Shared ReadOnly An As Color = _3D_Skillboard.My.Resources.menu_dashboard_on.GetPixel(5, 5)

    <Fact>
    Sub Start_zeigt_aktive_Veranstaltung_Listen_und_Berichte()
        Dim berichte = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "reports")
        Directory.CreateDirectory(berichte)
        File.WriteAllText(Path.Combine(berichte, "start_test.html"), "<html></html>")
        Try
            Dim m = Hauptfenster()

            Assert.Equal("Dashboard", m.pagename.Text)
            Assert.Same(m.tab_dashboard, m.main_tabcontrol.SelectedTab)
            ' Fields of the starting event, including one active participant and zero guests.
            Assert.Equal({"Steiermark Cup", "Graz", "BSV Graz", "Hans Huber", "Eva Öller", "1", "0"},
                         {m.dash_va_name.Text, m.dash_va_ort.Text, m.dash_va_veranstalter.Text, m.dash_va_tunierleiter.Text, m.dash_va_schiedsrichter.Text, m.dash_va_aktiveteilnehmer.Text, m.dash_va_gäste.Text})
            ' ToShortDateString follows the current culture, so the label must use the same
            ' culture format.
            Assert.Equal(Date.Today.ToShortDateString, m.dash_va_datum.Text)
            Assert.Equal({"Dummy Person1"}, m.dahsboard_personen_liste.Items.Cast(Of String))
            Assert.Equal(1, m.skillboard.Rows.Count)
            Assert.Equal("Dummy", m.skillboard.Rows(0).Cells("vorname").Value)
            Assert.Equal("Steiermark Cup", m.va_name.Text)
            Assert.True(m.va_name.ReadOnly)
            Assert.Equal({"W-Wien"}, m.va_laenderliste.Items.Cast(Of String))
            Assert.Equal({"Bogenklasse 1"}, m.va_bogenklassenliste.Items.Cast(Of String))
            Assert.Equal({"Altersklasse 1"}, m.va_altersklassenliste.Items.Cast(Of String))
            ' Grid columns are addressed by index here and in other tests, so adding or moving a
            ' column shifts those indexes.
            Assert.Equal(21, m.teilnehmer_datagrid.Columns.Count)
            Assert.Equal("dummy@person.net", m.teilnehmer_datagrid.Rows(0).Cells(14).Value)
            Assert.Contains("start_test.html", m.report_auswertungliste.Items.Cast(Of Object).Select(Function(f) CType(f, FileInfo).Name))
            ' Autocomplete entries put the surname before the first name.
            Assert.Contains("Person1 Dummy", m.dashboard_search.AutoCompleteCustomSource.Cast(Of String))
            Assert.Equal(New Point(334, 15), m.teilnehmer_verwaltungspanel.Location)
            Assert.False(m.teilnehmer_editmenupanel.Visible)
        Finally
            File.Delete(Path.Combine(berichte, "start_test.html"))
        End Try
    End Sub

    <Fact>
    Sub Menue_wechselt_Seiten_und_Bilder()
        Dim m = Hauptfenster()
        Dim menue = {m.btn_dashboard, m.btn_auswertung, m.btn_veranstaltung, m.btn_teilnehmer, m.btn_einstellungen}
        Dim seiten = {m.tab_dashboard, m.tab_auswertung, m.tab_veranstaltung, m.tab_teilnehmer, m.tab_einstellungen}
        ' Titles must match exactly as written, spelling included.
        Dim namen = {"Dashboard", "Auswertung", "Veranstlatung", "Teilnehmer", "Einstellungen"}
        For i = 0 To 4
            Klick(menue(i))
            Assert.Same(seiten(i), m.main_tabcontrol.SelectedTab)
            Assert.Equal(namen(i), m.pagename.Text)
            ' After each click only the clicked button shows the on colour; the four others must
            ' not.
            For j = 0 To 4
                Assert.Equal(i = j, Farbe(menue(j)) = An)
            Next
        Next
        ' The help, update and admin buttons are checked only for their tab, not for their
        ' picture.
        Klick(m.btn_help)
        Assert.Same(m.tab_help, m.main_tabcontrol.SelectedTab)
        Assert.Equal("Hilfe", m.pagename.Text)
        Klick(m.btn_update)
        Assert.Same(m.tab_update, m.main_tabcontrol.SelectedTab)
        Klick(m.btn_admin)
        Assert.Same(m.tab_admin, m.main_tabcontrol.SelectedTab)
        Assert.Equal({"1;Steiermark Cup"}, m.adm_alleveranstaltungen_liste.Items.Cast(Of String))
        Assert.Single(m.adm_personen_liste.Items)
    End Sub

    <Fact>
    Sub Maus_ueber_Menue_zeigt_an_Bild_nur_fuer_nicht_offene_Seite()
        Dim m = Hauptfenster()
        ' Hovering shows the on image for a page that is not open, and leaving restores the other
        ' image; leaving the button of the open dashboard keeps it on.
        Ereignis(m.btn_veranstaltung, "OnMouseHover")
        Assert.Equal(An, Farbe(m.btn_veranstaltung))
        Ereignis(m.btn_veranstaltung, "OnMouseLeave")
        Assert.NotEqual(An, Farbe(m.btn_veranstaltung))
        Ereignis(m.btn_dashboard, "OnMouseLeave")
        Assert.Equal(An, Farbe(m.btn_dashboard))
    End Sub

    <Fact>
    Sub Menue_fragt_bei_offener_Teilnehmerbearbeitung()
        Dim m = Hauptfenster()
        Klick(m.btn_teilnehmer)
        ' Opening a row for editing makes the menu ask before it leaves the page.
        TeilnehmerDoppelklick(m, 0)
        Assert.True(m.teilnehmer_editmenupanel.Visible)

        ' With Cancel the page stays after one message; with OK the switch happens after a second
        ' message.
        Antworte(DialogResult.Cancel)
        Klick(m.btn_auswertung)
        Assert.Same(m.tab_teilnehmer, m.main_tabcontrol.SelectedTab)
        Assert.Single(Meldungen)

        Antworte(DialogResult.OK)
        Klick(m.btn_auswertung)
        Assert.Same(m.tab_auswertung, m.main_tabcontrol.SelectedTab)
        Assert.Equal(2, Meldungen.Count)
    End Sub

    <Fact>
    Sub Dashboardsuche_meldet_Text_und_leert_das_Feld()
        Dim m = Hauptfenster()
        m.dashboard_search.Text = "Person1 Dummy"
        ' Enter shows a message containing the typed text and then clears the box.
        Ereignis(m.dashboard_search, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Single(Meldungen)
        Assert.Contains("Person1 Dummy", Meldungen(0))
        Assert.Equal("", m.dashboard_search.Text)

        ' With the box empty, neither Enter nor a click on the search picture adds a message.
        Ereignis(m.dashboard_search, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Klick(m.dash_search_picbox)
        Assert.Single(Meldungen)

        m.dashboard_search.Text = "Huber"
        Klick(m.dash_search_picbox)
        Assert.Contains("Huber", Meldungen(1))
        Assert.Equal("", m.dashboard_search.Text)
    End Sub
End Class
