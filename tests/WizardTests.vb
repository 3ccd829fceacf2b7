''' <summary>
''' Runs the setup wizard the way a user would and checks what it writes to the settings and main
''' databases. WizardDurchlaufen fills in the profile and event pages and finishes, with or without
''' demo content. The two failure tests stop on a single page and check that validation locks the
''' Next button.
''' </summary>
Public Class WizardTests
    Inherits TestBasis

    <Fact>
    Sub Einrichtung_mit_Demo_schreibt_Einstellungen_Veranstaltung_und_Demoinhalte()
        WizardDurchlaufen(True)

        Dim einstellungen = Abfrage("SELECT profil_name, fullscreen, auto_update, ping, updateurl, updatefileformat, debug_mode, active, admin_pw FROM allgemein", "settings")
        ' Apart from the entered profile name and password, the row shows the wizard's defaults:
        ' fullscreen and auto update on, ping 150, debug off, profile active.
        Assert.Equal({"Verein1|1|1|150|http://www.updatehost.example/3dskillboard/updates/|.exe|0|1|geheim"}, einstellungen)
        ' Setup creates exactly these five tables in the main database.
        Assert.Equal({"altersklassen", "bogenklassen", "laender", "personen", "veranstaltung"}, Abfrage("SELECT name FROM sqlite_master WHERE type = 'table' ORDER BY name"))
        Assert.Equal({"1|Steiermark Cup|Graz|-|BSV Graz|Hans Huber|Eva Öller|-|1"}, Abfrage("SELECT id, name, ort, zusatz, veranstalter, tunierleiter, schiedsrichter, grafikpfad, active FROM veranstaltung"))
        Assert.Equal({"Dummy|Person1|W-Wien|Bogenklasse 1|Altersklasse 1|1"}, Abfrage("SELECT vorname, nachname, land, bogenklasse, altersklasse, veranstaltung FROM personen"))
        Assert.Equal({"Wien|W|1"}, Abfrage("SELECT name, kurzzeichen, veranstaltung FROM laender"))
        Assert.Equal({"Bogenklasse 1|1"}, Abfrage("SELECT name, veranstaltung FROM bogenklassen"))
        Assert.Equal({"Altersklasse 1|1"}, Abfrage("SELECT name, veranstaltung FROM altersklassen"))
        ' A successful run shows no message box at all.
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Sub Einrichtung_ohne_Demo_legt_keine_Demoinhalte_an()
        WizardDurchlaufen(False)

        Assert.Single(Abfrage("SELECT id FROM veranstaltung WHERE active = 1"))
        ' UNION ALL joins the ids of all four demo tables, so one empty result proves that none of
        ' them has a row.
        Assert.Empty(Abfrage("SELECT id FROM personen UNION ALL SELECT id FROM laender UNION ALL SELECT id FROM bogenklassen UNION ALL SELECT id FROM altersklassen"))
    End Sub

    <Fact>
    Sub Leerer_Profilname_wird_rot_gemeldet_und_Weiter_bleibt_gesperrt()
        Dim w As New wizard
        w.Show()
        w.btn_wizard_next.PerformClick()
        w.settings_profilname.Text = ""
        w.settings_adminpw.Text = "geheim"
        w.btn_settingssave.PerformClick()

        Assert.Equal(Color.Red, w.lbl_profilename.ForeColor)
        Assert.True(w.error_message.Visible)
        Assert.StartsWith("Der Profilname darf nicht leer sein.", w.error_message.Text)
        Assert.False(w.btn_wizard_next.Enabled)
    End Sub

    <Fact>
    Sub Leeres_Veranstaltungsfeld_zeigt_Fehler_und_sperrt_Fertigstellen()
        Dim w = WizardBisVeranstaltung()
        w.va_tunierleiter.Text = ""
        w.btn_va_save.PerformClick()

        Assert.True(w.va_error.Visible)
        Assert.False(w.btn_wizard_next.Enabled)
        ' On the event page the Next button reads Fertigstellen and stays disabled after the
        ' failed save.
        Assert.Equal("Fertigstellen", w.btn_wizard_next.Text)
    End Sub
End Class
