Imports System.Reflection
Imports System.Data.SQLite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Basis aller Tests: eigener Arbeitsordner je Test, beantwortet Meldungsfenster und hält sie fest.
''' </summary>
Public MustInherit Class TestBasis
    Implements IDisposable

    Private Const RestartVariable As String = "SKILLBOARD_TEST_RESTART"
    Private Shared Vorlage As String
    Private ReadOnly StartOrdner As String = Environment.CurrentDirectory
    Protected ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "skillboard_" & Guid.NewGuid.ToString("N"))
    Protected ReadOnly Meldungen As New List(Of String)
    Private ReadOnly Antworten As New Queue(Of DialogResult)
    Private WithEvents Antwortgeber As New Timer With {.Interval = 50}

    Shared Sub New()
        'Application.Restart startet den Testlauf neu: dieser zweite Lauf endet sofort.
        If Environment.GetEnvironmentVariable(RestartVariable) = "1" Then Environment.Exit(0)
    End Sub

    Protected Sub New()
        Directory.CreateDirectory(Path.Combine(Ordner, "data/database"))
        Environment.CurrentDirectory = Ordner
        Antwortgeber.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Antwortgeber.Stop()
        Environment.CurrentDirectory = StartOrdner
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    ''' <summary>Die nächsten Meldungsfenster werden der Reihe nach so beantwortet (sonst OK).</summary>
    Protected Sub Antworte(ParamArray ergebnisse() As DialogResult)
        For Each ergebnis In ergebnisse
            Antworten.Enqueue(ergebnis)
        Next
    End Sub

    Private Sub Antwortgeber_Tick(sender As Object, e As EventArgs) Handles Antwortgeber.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name.Contains("MessageBox") AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                Meldungen.Add(Meldungstext(f))
                f.DialogResult = If(Antworten.Count > 0, Antworten.Dequeue, DialogResult.OK)
            End If
        Next
    End Sub

    Private Shared Function Meldungstext(f As Form) As String
        Dim texte = f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f)))
        Return String.Join(" | ", texte.Where(Function(t) t IsNot Nothing))
    End Function

    ''' <summary>Löst ein Ereignis eines Steuerelements aus, wie es Maus oder Tastatur tun (OnClick, OnMouseHover, ...).</summary>
    Protected Shared Sub Ereignis(c As Control, methode As String, Optional e As EventArgs = Nothing)
        Dim m = c.GetType.GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(mi) mi.Name = methode AndAlso mi.GetParameters.Length = 1)
        m.Invoke(c, {If(e, EventArgs.Empty)})
    End Sub

    Protected Shared Sub Klick(c As Control)
        Ereignis(c, "OnClick")
    End Sub

    ''' <summary>Startet das Hauptfenster auf einer vom Wizard angelegten Datenbank, mit reports/ neben der exe.</summary>
    Protected Function Hauptfenster() As mainform
        WizardDatenbank()
        Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "reports"))
        Dim m As New mainform
        m.Show()
        Application.DoEvents()
        Return m
    End Function

    ''' <summary>Doppelklick auf einen Listeneintrag mit der Maus: zwei Klicks, der zweite mit Clicks = 2.</summary>
    Protected Shared Sub ListenDoppelklick(liste As ListBox, eintrag As Object)
        Dim r = liste.GetItemRectangle(liste.Items.IndexOf(eintrag))
        For klicks = 1 To 2
            Dim e As New MouseEventArgs(MouseButtons.Left, klicks, r.X + 3, r.Y + 3, 0)
            Ereignis(liste, "OnMouseDown", e)
            Ereignis(liste, "OnMouseUp", e)
        Next
    End Sub

    ''' <summary>Doppelklick auf eine Zeile des Teilnehmer-Grids, wie ihn der Benutzer macht.</summary>
    Protected Shared Sub TeilnehmerDoppelklick(m As mainform, zeile As Integer)
        m.teilnehmer_datagrid.CurrentCell = m.teilnehmer_datagrid.Rows(zeile).Cells(1)
        Ereignis(m.teilnehmer_datagrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, zeile))
    End Sub

    Protected Shared Sub Warte(bis As Func(Of Boolean), Optional sekunden As Integer = 60)
        Dim ende = Date.Now.AddSeconds(sekunden)
        While Not bis() AndAlso Date.Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(bis(), "Zeitüberschreitung")
    End Sub

    ''' <summary>Führt den Wizard wie ein Benutzer bis zum Ende von Fertigstellen.</summary>
    Protected Function WizardDurchlaufen(demo As Boolean) As wizard
        Dim w = WizardBisVeranstaltung()
        w.va_demoimport.Checked = demo
        w.btn_va_save.PerformClick()
        w.btn_wizard_next.PerformClick()
        Warte(Function() w.btn_wizard_end.Visible)
        Return w
    End Function

    ''' <summary>Führt den Wizard bis zur Veranstaltungsseite, alle Felder ausgefüllt, noch nicht übernommen.</summary>
    Protected Function WizardBisVeranstaltung() As wizard
        Dim w As New wizard
        w.Show()
        w.btn_wizard_next.PerformClick()
        w.settings_profilname.Text = "Verein1"
        w.settings_adminpw.Text = "geheim"
        w.btn_settingssave.PerformClick()
        w.btn_wizard_next.PerformClick()
        w.va_name.Text = "Steiermark Cup"
        w.va_ort.Text = "Graz"
        w.va_veranstalter.Text = "BSV Graz"
        w.va_tunierleiter.Text = "Hans Huber"
        w.va_schiedsrichter.Text = "Eva Öller"
        Return w
    End Function

    ''' <summary>Legt im Arbeitsordner die Datenbanken an, wie sie der Wizard mit Demo-Inhalten erstellt.</summary>
    Protected Sub WizardDatenbank()
        If Vorlage Is Nothing Then
            WizardDurchlaufen(True).Dispose()
            Vorlage = Path.Combine(Path.GetTempPath(), "skillboard_vorlage_" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(Vorlage)
            For Each datei In Directory.GetFiles("data/database")
                File.Copy(datei, Path.Combine(Vorlage, Path.GetFileName(datei)))
            Next
        Else
            For Each datei In Directory.GetFiles(Vorlage)
                File.Copy(datei, Path.Combine("data/database", Path.GetFileName(datei)), True)
            Next
        End If
    End Sub

    ''' <summary>Liest eine Abfrage als Zeilen "wert|wert|...".</summary>
    Protected Shared Function Abfrage(sql As String, Optional datenbank As String = "3dskillboard") As List(Of String)
        Dim zeilen As New List(Of String)
        Using conn As New SQLiteConnection("Data Source=data/database/" & datenbank & ".s3db;")
            conn.Open()
            Using cmd = conn.CreateCommand
                cmd.CommandText = sql
                Using reader = cmd.ExecuteReader
                    While reader.Read
                        zeilen.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader(i).ToString)))
                    End While
                End Using
            End Using
        End Using
        Return zeilen
    End Function

    ''' <summary>Führt Application.Restart aus, ohne dass der neu gestartete Testlauf etwas tut.</summary>
    Protected Shared Sub MitNeustart(aktion As Action)
        Environment.SetEnvironmentVariable(RestartVariable, "1")
        Try
            aktion()
        Finally
            Environment.SetEnvironmentVariable(RestartVariable, Nothing)
        End Try
    End Sub
End Class
