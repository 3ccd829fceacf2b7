''' <summary>
''' Tests the event page of the main window through the TestBasis helpers. Veranstaltungsseite opens
''' the main window on a copy of the wizard's demo databases and switches to the event page. Each
''' test then clicks controls, queues answers with Antworte before any click that asks for
''' confirmation, and checks three things: the message texts collected in Meldungen, the state of
''' the controls, and the rows read back with Abfrage. Clicks on the event save button are wrapped
''' in MitNeustart because that path calls Application.Restart.
''' </summary>
Public Class VeranstaltungTests
    Inherits TestBasis

    ''' <summary>
    ''' Each test starts here. The copied demo databases hold one country (W-Wien), "Bogenklasse 1",
    ''' "Altersklasse 1" and the event "Steiermark Cup" in Graz, so every expected list below begins
    ''' with these entries.
    ''' </summary>
    Private Function Veranstaltungsseite() As mainform
        Dim m = Hauptfenster()
        Klick(m.btn_veranstaltung)
        Return m
    End Function

    <Fact>
    Sub Bearbeiten_warnt_entsperrt_und_Speichern_schreibt_und_startet_neu()
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_tunierbearbeiten)
        ' Entering edit mode shows exactly one message box, which the timer answers with OK. That
        ' message is Meldungen(0), so the result of the later save is read from Meldungen(1).
        Assert.Single(Meldungen)
        Assert.False(m.va_name.ReadOnly)
        Assert.True(m.va_datum.Enabled)
        Assert.True(m.va_tuniereditpanel.Visible)

        m.va_name.Text = "Landesmeisterschaft"
        m.va_ort.Text = "Leoben"
        m.va_datum.Value = New Date(2027, 5, 1)
        ' The empty Zusatz field is expected back as "-" in the query below, the same as the
        ' untouched grafikpfad column.
        m.va_zusatz.Text = ""
        m.va_veranstalter.Text = "BSV Leoben"
        m.va_tunierleiter.Text = "Anna Berger"
        m.va_schiedsrichter.Text = "Karl Maier"
        ' MitNeustart sets the restart variable, so the process started by Application.Restart
        ' exits in TestBasis's shared constructor before it runs any test.
        MitNeustart(Sub() Klick(m.btn_tuniersave))

        Assert.Contains("erfolgreich aktuallisiert", Meldungen(1))
        Assert.Equal({"Landesmeisterschaft|Leoben|-|BSV Leoben|Anna Berger|Karl Maier|-"}, Abfrage("SELECT name, ort, zusatz, veranstalter, tunierleiter, schiedsrichter, grafikpfad FROM veranstaltung WHERE id = 1"))
        ' A fresh main window loads the event from the database, which shows the values were
        ' stored and are not merely left over in the old form's controls.
        Dim neu As New mainform
        neu.Show()
        Assert.Equal("Landesmeisterschaft", neu.va_name.Text)
        Assert.Equal("Leoben", neu.dash_va_ort.Text)
        Assert.Equal(New Date(2027, 5, 1), neu.va_datum.Value.Date)
    End Sub

    <Fact>
    Sub Speichern_mit_leerem_Pflichtfeld_meldet_Fehler_und_schreibt_nichts()
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_tunierbearbeiten)
        m.va_name.Text = "Anderer Name"
        m.va_ort.Text = ""
        ' The click is wrapped like a real save so that a restart, if one were triggered, could
        ' not start a second test run; the asserts below expect none.
        MitNeustart(Sub() Klick(m.btn_tuniersave))

        Assert.StartsWith("ERROR: Ein oder mehrere notwendige Felder sind leer.", Meldungen(1))
        ' The table still holds only the demo event with its original name and place.
        Assert.Equal({"Steiermark Cup|Graz"}, Abfrage("SELECT name, ort FROM veranstaltung"))
        'Kein Neustart: die Bearbeitung bleibt offen, die Eingaben bleiben stehen
        Assert.True(m.Visible)
        Assert.False(m.va_name.ReadOnly)
        Assert.Equal("Anderer Name", m.va_name.Text)
    End Sub

    <Fact>
    Sub Abbrechen_stellt_Werte_wieder_her_und_sperrt()
        Dim datum As New Date(2026, 10, 21)
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_tunierbearbeiten)
        m.va_datum.Value = datum
        ' The date is stored first and a new window is built, so the abort below has a saved value
        ' to restore that differs from the value typed in afterwards.
        MitNeustart(Sub() Klick(m.btn_tuniersave))
        m = New mainform
        m.Show()
        Klick(m.btn_veranstaltung)
        Klick(m.va_btn_tunierbearbeiten)
        m.va_name.Text = "Verworfen"
        m.va_datum.Value = datum.AddDays(3)
        Klick(m.btn_tunierabort)

        ' Aborting brings back the stored name and date, locks the fields again and returns the
        ' panel and headline to the plain event view.
        Assert.Equal("Steiermark Cup", m.va_name.Text)
        Assert.Equal(datum, m.va_datum.Value.Date)
        Assert.True(m.va_name.ReadOnly)
        Assert.False(m.va_datum.Enabled)
        Assert.True(m.va_laenderpanel.Visible)
        Assert.Equal("Veranstaltung", m.va_vapanel_headliner.Text)

        Klick(m.va_btn_tunierbearbeiten)
        ' Saving again after the abort writes the restored values; .Date drops any time part
        ' before comparing with the date saved first.
        MitNeustart(Sub() Klick(m.btn_tuniersave))
        Assert.Equal(datum, CDate(Abfrage("SELECT datum FROM veranstaltung WHERE id = 1").Single).Date)
    End Sub

    <Fact>
    Sub Laender_anlegen_aendern_und_loeschen()
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_addland)
        ' Add mode disables the list and hides the add buttons of the other lists until it is
        ' saved or aborted.
        Assert.False(m.va_laenderliste.Enabled)
        Assert.False(m.va_btn_addbogenklasse.Visible)
        Assert.True(m.va_laender_kurz.Visible)
        m.va_laender_kurz.Text = "St"
        m.va_laender_name.Text = "Steiermark"
        Klick(m.va_btn_laenderaddsave)
        ' Entries are shown as "short code-name" in the event list and in the country combo box of
        ' the person form.
        Assert.Equal({"W-Wien", "St-Steiermark"}, m.va_laenderliste.Items.Cast(Of String))
        Assert.Contains("St-Steiermark", m.person_land.Items.Cast(Of String))
        Assert.True(m.va_laenderliste.Enabled)

        ' ListenDoppelklick selects the entry and raises two mouse clicks, the second with Clicks
        ' = 2, which loads the entry into the edit fields.
        ListenDoppelklick(m.va_laenderliste, "St-Steiermark")
        Assert.Equal("St", m.va_laender_kurz.Text)
        m.va_laender_kurz.Text = "ST"
        m.va_laender_name.Text = "Styria"
        Klick(m.va_btn_savelaender)
        ' The ids stay 1 and 2, so the edit updates the existing row in place.
        Assert.Equal({"1|W|Wien", "2|ST|Styria"}, Abfrage("SELECT id, kurzzeichen, name FROM laender ORDER BY id"))
        Assert.Equal({"W-Wien", "ST-Styria"}, m.person_land.Items.Cast(Of String))

        ListenDoppelklick(m.va_laenderliste, "ST-Styria")
        ' The queued No answers the delete confirmation, so both rows remain.
        Antworte(DialogResult.No)
        Klick(m.va_btn_deletelaender)
        Assert.Equal(2, Abfrage("SELECT id FROM laender").Count)
        ' The entry is double-clicked again before the second delete attempt, this time answered
        ' with Yes.
        ListenDoppelklick(m.va_laenderliste, "ST-Styria")
        Antworte(DialogResult.Yes)
        Klick(m.va_btn_deletelaender)
        Assert.Equal({"1|W|Wien"}, Abfrage("SELECT id, kurzzeichen, name FROM laender"))
        Assert.Equal({"W-Wien"}, m.va_laenderliste.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub Land_mit_Bindestrich_im_Namen_und_Doppelklick_ohne_Auswahl()
        Dim m = Veranstaltungsseite()
        m.va_laenderliste.SelectedIndex = -1
        ' A double-click below the last item with no selection must not enter edit mode, so the
        ' delete button stays hidden.
        Ereignis(m.va_laenderliste, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 2, 3, m.va_laenderliste.Height - 5, 0))
        Assert.False(m.va_btn_deletelaender.Visible)

        Klick(m.va_btn_addland)
        m.va_laender_kurz.Text = "BW"
        m.va_laender_name.Text = "Baden-Württemberg"
        Klick(m.va_btn_laenderaddsave)
        ListenDoppelklick(m.va_laenderliste, "BW-Baden-Württemberg")
        ' The name contains a hyphen, yet the fields get "BW" and the full name back, so only the
        ' first hyphen separates short code from name.
        Assert.Equal({"BW", "Baden-Württemberg"}, {m.va_laender_kurz.Text, m.va_laender_name.Text})
        Antworte(DialogResult.Yes)
        Klick(m.va_btn_deletelaender)
        Assert.Equal({"W|Wien"}, Abfrage("SELECT kurzzeichen, name FROM laender"))
    End Sub

    <Fact>
    Sub Loeschen_eines_inzwischen_entfernten_Eintrags_loescht_keinen_anderen()
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_addland)
        m.va_laender_kurz.Text = "St"
        m.va_laender_name.Text = "Steiermark"
        Klick(m.va_btn_laenderaddsave)
        ListenDoppelklick(m.va_laenderliste, "St-Steiermark")
        ' Abfrage runs any SQL, so this DELETE removes the row behind the form's back while the
        ' list still shows it.
        Abfrage("DELETE FROM laender WHERE kurzzeichen = 'St'")
        Antworte(DialogResult.Yes)
        Klick(m.va_btn_deletelaender)
        ' Deleting the entry that is already gone must leave Wien untouched; the same check
        ' follows for bow classes and age classes.
        Assert.Equal({"W|Wien"}, Abfrage("SELECT kurzzeichen, name FROM laender"))

        Klick(m.va_btn_addbogenklasse)
        m.va_bogenklassen_name.Text = "Recurve"
        Klick(m.va_btn_bogenklasseaddsave)
        ListenDoppelklick(m.va_bogenklassenliste, "Recurve")
        Abfrage("DELETE FROM bogenklassen WHERE name = 'Recurve'")
        Antworte(DialogResult.Yes)
        Klick(m.va_btn_deletebogenklassen)
        Assert.Equal({"Bogenklasse 1"}, Abfrage("SELECT name FROM bogenklassen"))

        Klick(m.va_btn_addaltersklasse)
        m.va_altersklassen_name.Text = "Jugend"
        Klick(m.va_btn_altersklasseaddsave)
        ListenDoppelklick(m.va_altersklassenliste, "Jugend")
        Abfrage("DELETE FROM altersklassen WHERE name = 'Jugend'")
        Antworte(DialogResult.Yes)
        Klick(m.va_btn_deletealtersklassen)
        Assert.Equal({"Altersklasse 1"}, Abfrage("SELECT name FROM altersklassen"))
    End Sub

    <Fact>
    Sub Leere_Felder_speichern_kein_Land_und_Abbruch_verlaesst_den_Modus()
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_addland)
        m.va_laender_kurz.Text = "K"
        Klick(m.va_btn_laenderaddsave)
        ' The country form uses its own error wording, so the prefix is checked exactly as it
        ' appears.
        Assert.StartsWith("ERROR: Ein oder Mehr notwendige Felder sind leer.", Meldungen.Last)
        Assert.Single(Abfrage("SELECT id FROM laender"))

        Klick(m.va_btn_addland)
        Klick(m.va_btn_laenderaddabort)
        ' Aborting add mode hides the input panel and shows the refresh button again.
        Assert.False(m.va_laender_colorpanel.Visible)
        Assert.True(m.btn_refresh_laender.Visible)

        ListenDoppelklick(m.va_laenderliste, "W-Wien")
        m.va_laender_name.Text = ""
        Klick(m.va_btn_savelaender)
        ' Saving an edited country with an empty name reports that no country is selected and
        ' leaves the row unchanged.
        Assert.StartsWith("ERROR: Es ist kein Land ausgwählt", Meldungen.Last)
        Assert.Equal({"W|Wien"}, Abfrage("SELECT kurzzeichen, name FROM laender"))
    End Sub

    <Fact>
    Sub Bogenklassen_anlegen_aendern_loeschen_und_neu_laden()
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_addbogenklasse)
        m.va_bogenklassen_name.Text = "Recurve"
        Klick(m.va_btn_bogenklasseaddsave)
        Assert.Equal({"Bogenklasse 1", "Recurve"}, m.va_bogenklassenliste.Items.Cast(Of String))
        Assert.Contains("Recurve", m.person_bogenklasse.Items.Cast(Of String))

        ListenDoppelklick(m.va_bogenklassenliste, "Recurve")
        m.va_bogenklassen_name.Text = "Compound"
        Klick(m.va_btn_savebogenklassen)
        Assert.Equal({"Bogenklasse 1", "Compound"}, Abfrage("SELECT name FROM bogenklassen ORDER BY id"))

        ListenDoppelklick(m.va_bogenklassenliste, "Compound")
        Antworte(DialogResult.Yes)
        Klick(m.va_btn_deletebogenklassen)
        Assert.Equal({"Bogenklasse 1"}, Abfrage("SELECT name FROM bogenklassen"))

        Abfrage("INSERT INTO bogenklassen (name, veranstaltung) VALUES ('Langbogen', 1)")
        ' The row inserted directly shows up in the list only after the refresh button reloads it.
        Klick(m.btn_refresh_bogenklassen)
        Assert.Equal({"Bogenklasse 1", "Langbogen"}, m.va_bogenklassenliste.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub Altersklassen_anlegen_aendern_und_loeschen()
        Dim m = Veranstaltungsseite()
        Klick(m.va_btn_addaltersklasse)
        m.va_altersklassen_name.Text = "Jugend"
        Klick(m.va_btn_altersklasseaddsave)
        Klick(m.va_btn_addaltersklasse)
        Klick(m.va_btn_altersklasseaddsave)
        ' A second add with an empty name is rejected, and the person form's combo box keeps just
        ' the two valid entries.
        Assert.StartsWith("ERROR", Meldungen.Last)
        Assert.Equal({"Altersklasse 1", "Jugend"}, m.person_altersklasse.Items.Cast(Of String))

        ListenDoppelklick(m.va_altersklassenliste, "Jugend")
        m.va_altersklassen_name.Text = "Junioren"
        Klick(m.va_btn_savealtersklassen)
        Assert.Equal({"Altersklasse 1", "Junioren"}, m.va_altersklassenliste.Items.Cast(Of String))

        ListenDoppelklick(m.va_altersklassenliste, "Junioren")
        Antworte(DialogResult.No)
        ' Answering No keeps the renamed age class in the table.
        Klick(m.va_btn_deletealtersklassen)
        Assert.Equal({"Altersklasse 1", "Junioren"}, Abfrage("SELECT name FROM altersklassen ORDER BY id"))
    End Sub
End Class
