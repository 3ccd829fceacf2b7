Imports System.IO.Compression
Imports System.Security

''' <summary>
''' Drives the import window with a generated workbook and checks which rows and master data reach
''' the tables and which messages appear.
''' </summary>
Public Class ImportTests
    Inherits TestBasis

    ''' <summary>
    ''' Written as the first sheet row. Column names come from this row, so order and spelling
    ''' decide which value lands in which field.
    ''' </summary>
    Private Shared ReadOnly Kopf As String() = {"Vorname", "Nachname", "Verein", "Land", "Bogenklasse", "Altersklasse", "Gruppe", "Lizenz", "Gast", "Aktiv", "Bezahlt", "Bezahlt Summe", "E-Mail", "Mobile"}

    ''' <summary>Schreibt eine Arbeitsmappe mit Blatt Tabelle1, Kopfzeile wie die Vorlage und den Zeilen.</summary>
    Private Shared Function Arbeitsmappe(ParamArray zeilen As String()()) As String
        ' A fixed file in the working directory. It is deleted first because ZipArchiveMode.Create
        ' does not open an existing file.
        Dim pfad = Path.GetFullPath("import_test.xlsx")
        File.Delete(pfad)
        ' Builds a minimal xlsx package: content types, the root relationship, a workbook with one
        ' sheet named Tabelle1 and its relationship, and the sheet itself. Rows are numbered from
        ' 1 with the header first. A cell reference is the letter ChrW(65 + s) plus the row
        ' number, so the third value of the second data row goes to C3. Empty values produce no
        ' cell at all, and text is XML-escaped inline.
        Dim teile As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Tabelle1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
            {"xl/worksheets/sheet1.xml", "<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>" &
                String.Concat({Kopf}.Concat(zeilen).Select(Function(z, r) "<row r=""" & (r + 1) & """>" &
                    String.Concat(z.Select(Function(wert, s) If(wert = "", "", "<c r=""" & ChrW(65 + s) & (r + 1) & """ t=""inlineStr""><is><t>" & SecurityElement.Escape(wert) & "</t></is></c>"))) & "</row>")) &
                "</sheetData></worksheet>"}}
        ' In Create mode only one entry may be open at a time; the inner Using closes each entry
        ' stream before the next entry is created.
        Using zip = ZipFile.Open(pfad, ZipArchiveMode.Create)
            For Each teil In teile
                Using w As New StreamWriter(zip.CreateEntry(teil.Key).Open())
                    w.Write(teil.Value)
                End Using
            Next
        End Using
        Return pfad
    End Function

    ''' <summary>
    ''' Opens the import window from the participants page, checks that the event selector offers
    ''' only event 1 and preselects it, and optionally overrides that choice before starting the
    ''' import.
    ''' </summary>
    Private Function Importieren(datei As String, Optional veranstaltung As String = Nothing) As importer
        Dim m = Hauptfenster()
        Klick(m.btn_teilnehmer)
        Klick(m.teilnehmer_btn_import)
        ' Single fails if no import window is open, or if more than one is.
        Dim imp = Application.OpenForms.OfType(Of importer).Single
        ' The selector text is the event id and name joined by a semicolon.
        Assert.Equal("1;Steiermark Cup", imp.imp_veranstaltung.Text)
        Assert.Equal({"1;Steiermark Cup"}, imp.imp_veranstaltung.Items.Cast(Of String))
        If veranstaltung IsNot Nothing Then imp.imp_veranstaltung.Text = veranstaltung
        imp.imp_filepathtxt.Text = datei
        MitNeustart(Sub() imp.imp_btn_import.PerformClick())
        Return imp
    End Function

    <Fact>
    Sub Import_legt_neue_Stammdaten_und_Teilnehmer_an_und_ueberspringt_vorhandene()
        ' The rows are a new entry with every optional field, a copy of the participant already
        ' stored, and an inactive, unpaid guest.
        Dim datei = Arbeitsmappe(
            {"Jörg", "Öllinger", "BSV Graz", "St-Steiermark", "Recurve", "Jugend", "A", "1", "0", "1", "1", "25", "joerg@example.at", "0664 111"},
            {"Dummy", "Person1", "Dummy Verein", "W-Wien", "Bogenklasse 1", "Altersklasse 1", "", "1", "0", "1", "0", "", "", ""},
            {"Eva", "Berger", "BSV Wien", "St-Steiermark", "Recurve", "Jugend", "", "1", "1", "0", "0", "", "", ""})
        Importieren(datei)

        Assert.Empty(Meldungen)
        Dim personen = Abfrage("SELECT vorname, nachname, verein, land, bogenklasse, altersklasse, gruppe, lizenz, gast, aktiv, bezahlt, bezahlt_summe, email, mobile, twenty, eighteen, total, veranstaltung FROM personen ORDER BY id")
        ' Expected rows in id order. The stored participant keeps its own contact data and is not
        ' duplicated. New rows follow in file order. Missing optional cells read back as '-', an
        ' empty paid sum becomes 0, and scores start at 0 in event 1.
        Assert.Equal({"Dummy|Person1|Dummy Verein|W-Wien|Bogenklasse 1|Altersklasse 1|-|1|0|1|0|-|dummy@person.net|+43 (0) 123 45 67 890|0|0|0|1",
                      "Jörg|Öllinger|BSV Graz|St-Steiermark|Recurve|Jugend|A|1|0|1|1|25|joerg@example.at|0664 111|0|0|0|1",
                      "Eva|Berger|BSV Wien|St-Steiermark|Recurve|Jugend|-|1|1|0|0|0|-|-|0|0|0|1"}, personen)
        ' Only a paid row receives a payment date on import.
        Assert.NotEqual("-", Abfrage("SELECT bezahlt_datum FROM personen WHERE vorname = 'Jörg'").Single)
        Assert.Equal({"-"}, Abfrage("SELECT bezahlt_datum FROM personen WHERE vorname = 'Eva'"))
        ' Countries are split at the first hyphen into short code and name. Classes and countries
        ' that already exist are not added again.
        Assert.Equal({"W|Wien|1", "St|Steiermark|1"}, Abfrage("SELECT kurzzeichen, name, veranstaltung FROM laender ORDER BY id"))
        Assert.Equal({"Bogenklasse 1|1", "Recurve|1"}, Abfrage("SELECT name, veranstaltung FROM bogenklassen ORDER BY id"))
        Assert.Equal({"Altersklasse 1|1", "Jugend|1"}, Abfrage("SELECT name, veranstaltung FROM altersklassen ORDER BY id"))

        ' A fresh main window reads everything from the database, which shows that the import was
        ' stored and not only displayed.
        Dim neu As New mainform
        neu.Show()
        Klick(neu.btn_teilnehmer)
        Assert.Equal(3, neu.teilnehmer_datagrid.Rows.Count)
        Assert.Contains("Jörg Öllinger", neu.teilnehmer_personenliste.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub Leerer_Pflichtwert_im_Datencheck_wird_gemeldet()
        ' The surname cell is left empty, so the sheet holds no cell for it.
        Dim datei = Arbeitsmappe({"Max", "", "BSV Graz", "W-Wien", "Bogenklasse 1", "Altersklasse 1", "", "1", "0", "1", "0", "", "", ""})
        Importieren(datei)

        Assert.Equal("Error: Datencheck - Nachname darf nicht leer sein. Überprüfe das Excel File.", Meldungen.First)
        ' A failed data check writes nothing.
        Assert.Empty(Abfrage("SELECT id FROM personen WHERE vorname = 'Max'"))

        ' This row is valid, but the placeholder entry is chosen in the event selector, which is
        ' rejected as well.
        Importieren(Arbeitsmappe({"Max", "Muster", "BSV Graz", "W-Wien", "Bogenklasse 1", "Altersklasse 1", "", "1", "0", "1", "0", "", "", ""}), "--- Wähle ---")
        Assert.Equal("Error: Datencheck - Keine Korrekte Veranstaltung gewählt.", Meldungen.Last)
        Assert.Empty(Abfrage("SELECT id FROM personen WHERE vorname = 'Max'"))
    End Sub

    <Fact>
    Sub Land_ohne_Bindestrich_wird_gemeldet_und_die_folgenden_Laender_angelegt()
        ' The first country has no hyphen and causes the single message. The later row still gets
        ' its country, split only at the first hyphen into BW and Baden-Württemberg.
        Dim datei = Arbeitsmappe(
            {"Max", "Muster", "BSV Graz", "Wien", "Bogenklasse 1", "Altersklasse 1", "", "1", "0", "1", "0", "", "", ""},
            {"Eva", "Berger", "BSV Ulm", "BW-Baden-Württemberg", "Bogenklasse 1", "Altersklasse 1", "", "1", "0", "1", "0", "", "", ""})
        Importieren(datei)

        Assert.Single(Meldungen)
        Assert.Equal({"W|Wien|1", "BW|Baden-Württemberg|1"}, Abfrage("SELECT kurzzeichen, name, veranstaltung FROM laender ORDER BY id"))
    End Sub

    <Fact>
    Sub Ohne_Dateipfad_meldet_der_Import_einen_Fehler()
        ' The import button is clicked from the start page without first opening the participants
        ' page. With no file path, the window stays on its main panel and shows exactly one error.
        Dim m = Hauptfenster()
        Klick(m.teilnehmer_btn_import)
        Dim imp = Application.OpenForms.OfType(Of importer).Single
        imp.imp_btn_import.PerformClick()
        Assert.Equal("ERROR: Es ist kein EXCEL File zum importieren ausgewählt.", Meldungen.Single)
        Assert.True(imp.imp_mainpanel.Visible)
    End Sub
End Class
