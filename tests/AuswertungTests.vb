''' <summary>
''' Checks the evaluation page end to end. Rows go straight into the personen table, and a click on
''' the overall-report button writes an HTML report into the reports folder beside the executable.
''' The test then reads that file back to check ranking, filtering, entity encoding and the page's
''' state afterwards. A second test places a hand-written HTML file in the same folder and opens it
''' through the report list. Both tests delete their files in Finally blocks so that no report
''' outlives a test run.
''' </summary>
Public Class AuswertungTests
    Inherits TestBasis

    ''' <summary>
    ''' Expected report paths are built from this folder, so it must be the same folder the report
    ''' code writes to.
    ''' </summary>
    Private Shared ReadOnly Berichte As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "reports")

    ''' <summary>
    ''' The INSERT is built by string concatenation, so values must not contain a single quote.
    ''' Club, country, licence, guest and active are fixed; only the paid flag and the event vary,
    ''' and by default the entry is paid and belongs to event 1.
    ''' </summary>
    Private Shared Sub Person(vorname As String, nachname As String, bogenklasse As String, altersklasse As String, total As Integer, twenty As Integer, eighteen As Integer, Optional bezahlt As Integer = 1, Optional veranstaltung As Integer = 1)
        Abfrage("INSERT INTO personen (vorname, nachname, verein, land, bogenklasse, altersklasse, lizenz, gast, aktiv, bezahlt, twenty, eighteen, total, veranstaltung) VALUES ('" &
                vorname & "', '" & nachname & "', 'BSV Graz', 'St-Steiermark', '" & bogenklasse & "', '" & altersklasse & "', 1, 0, 1, " & bezahlt & ", " & twenty & ", " & eighteen & ", " & total & ", " & veranstaltung & ")")
    End Sub

    <Fact>
    Sub Gesamtauswertung_schreibt_Tabellen_je_Klasse_nach_Rang()
        Dim m = Hauptfenster()
        ' The first two entries tie on total 300 in one class. The expected order puts the entry
        ' with 5 twenties before the one with 4, although its eighteens are lower (1 against 9),
        ' so twenties decide before eighteens.
        Person("Max", "Muster", "Recurve", "Jugend", 300, 4, 9)
        Person("Jörg", "Öllinger", "Recurve", "Jugend", 300, 5, 1)
        ' These two have higher totals but must not appear: one is unpaid and one belongs to event
        ' 2.
        Person("Ulla", "Unbezahlt", "Recurve", "Jugend", 350, 9, 9, bezahlt:=0)
        Person("Fremd", "Turnier", "Recurve", "Jugend", 400, 9, 9, veranstaltung:=2)
        Person("Eva", "Berger", "Compound", "Damen", 100, 1, 1)
        Klick(m.btn_auswertung)
        ' The name joins the event name, today's date as dd.MM.yyyy and a fixed suffix. It is
        ' built before the Try so that Finally can delete the file.
        Dim datei = Path.Combine(Berichte, "Steiermark Cup_" & Date.Today.ToString("dd.MM.yyyy") & "_Gesamtauswertung.html")
        Try
            ' The second click must replace the file rather than append to it, which the
            ' single-html-tag check below proves.
            Klick(m.report_auswertung_gesamt)
            Klick(m.report_auswertung_gesamt)

            Dim html = File.ReadAllText(datei)
            ' Splitting on the tag yields one more piece than there are occurrences, hence the
            ' minus one.
            Assert.Equal(1, html.Split({"<html>"}, StringSplitOptions.None).Length - 1)
            Assert.Contains("<b>Graz</b>", html)
            Assert.Contains("<td>" & Date.Today.ToString("dd.MM.yyyy") & "</td>", html)
            Dim recurve = html.IndexOf("<u>Recurve - Jugend</u>")
            Dim compound = html.IndexOf("<u>Compound - Damen</u>")
            Assert.True(recurve > 0 AndAlso compound > 0)
            ' Takes the text from the first class heading up to the second heading, or to the end
            ' if the second heading comes first, so that rank checks only see that class.
            Dim ersterTeil = html.Substring(recurve, If(compound > recurve, compound - recurve, html.Length - recurve))
            Assert.True(ersterTeil.IndexOf("J&ouml;rg &Ouml;llinger") < ersterTeil.IndexOf("Max Muster"))
            ' The rank cell, CRLF, tab and name cell must follow each other exactly, with umlauts
            ' written as HTML entities; any change to the row markup breaks these checks.
            Assert.Contains("1.</td>" & vbCrLf & vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>J&ouml;rg &Ouml;llinger", ersterTeil)
            Assert.Contains("2.</td>" & vbCrLf & vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>Max Muster", ersterTeil)
            ' Numbering restarts at 1 in the second class.
            Assert.Contains("1.</td>" & vbCrLf & vbTab & "<td><center><font size='-1' face='Arial, Helvetica, sans-serif'>Eva Berger", html)
            Assert.DoesNotContain("Unbezahlt", html)
            Assert.DoesNotContain("Fremd", html)
            ' The participant from the starting data must not appear either.
            Assert.DoesNotContain("Dummy", html)
            Assert.EndsWith("</html>" & vbCrLf, html)

            ' After writing, the page shows the path, lists the file and reveals the print and PDF
            ' buttons.
            Assert.Equal(datei, m.report_fileurltxt.Text)
            Assert.Contains(Path.GetFileName(datei), m.report_auswertungliste.Items.Cast(Of FileInfo).Select(Function(f) f.Name))
            Assert.True(m.report_btn_print.Visible)
            Assert.True(m.report_btn_savepdf.Visible)

            ' A slash cannot appear in a file name; the expected name shows it replaced by an
            ' underscore.
            m.va_name.Text = "Cup 1/2"
            Klick(m.report_auswertung_gesamt)
            Assert.Equal(Path.Combine(Berichte, "Cup 1_2_" & Date.Today.ToString("dd.MM.yyyy") & "_Gesamtauswertung.html"), m.report_fileurltxt.Text)
            Assert.True(File.Exists(m.report_fileurltxt.Text))
        Finally
            ' File.Delete does not throw for a missing file, so both names can be deleted even if
            ' an assertion stopped the test early.
            File.Delete(datei)
            File.Delete(Path.Combine(Berichte, "Cup 1_2_" & Date.Today.ToString("dd.MM.yyyy") & "_Gesamtauswertung.html"))
        End Try
    End Sub

    <Fact>
    Sub Doppelklick_in_der_Liste_zeigt_den_Bericht_und_Drucken_ruft_den_Druckdialog()
        Dim datei = Path.Combine(Berichte, "liste_test.html")
        ' The folder may not exist yet, so it is created before the minimal report is written.
        Directory.CreateDirectory(Berichte)
        File.WriteAllText(datei, "<html></html>")
        Try
            Dim m = Hauptfenster()
            Klick(m.btn_auswertung)
            ' A double mouse-up near the bottom edge while nothing is selected must not open any
            ' report, so the path field stays empty.
            m.report_auswertungliste.SelectedIndex = -1
            Ereignis(m.report_auswertungliste, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 2, 3, m.report_auswertungliste.Height - 5, 0))
            Assert.Equal("", m.report_fileurltxt.Text)
            ' List items are FileInfo objects; the test picks its own file by name.
            ListenDoppelklick(m.report_auswertungliste, m.report_auswertungliste.Items.Cast(Of FileInfo).First(Function(f) f.Name = "liste_test.html"))

            ' The separator before and after reports is normalized so that the comparison holds
            ' whichever separator the program uses there.
            Assert.Equal(datei, m.report_fileurltxt.Text.Replace("\reports\", "/reports/"))
            Assert.True(File.Exists(m.report_fileurltxt.Text.Replace("\", "/")))
            Assert.True(m.report_btn_print.Visible)
            'Unter Mono fehlt dem WebBrowser die Browser-Engine: ShowPrintDialog ist dort nicht umgesetzt.
            Dim fehler = Record.Exception(Sub() Klick(m.report_btn_print))
            ' The exception may surface directly or wrapped as an InnerException; both shapes are
            ' accepted.
            Assert.IsType(Of NotImplementedException)(If(fehler?.InnerException, fehler))
        Finally
            File.Delete(datei)
        End Try
    End Sub
End Class
