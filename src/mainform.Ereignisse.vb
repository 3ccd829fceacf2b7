Partial Public Class mainform
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the components
        ' throws.
        Try
            ' Components are only disposed on an explicit Dispose call, not during finalization,
            ' and only when the designer created them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.

#Region "Veranstaltung"

#Region "Teilnehmer"


    Private Sub teilnehmer_btn_add_Click(sender As Object, e As EventArgs) Handles teilnehmer_btn_add.Click
        teilnehmer_bearbeitungsmode_colorpanel.Visible = True 'Tool wird in die Hinzufüge / Ändern - Funktion gesetzt
        teilnehmer_newmenupanel.Visible = True 'Menü für neuen Teilnehmer wird eingeblendet
        teilnehmer_editmenupanel.Visible = False 'Untermenü zum Bearbeiten von bestehenden Teilnehmerdaten wird ausgeblendet
        Dim personen_panel_maxheight = teilnehmer_personenpanel.Height 'Höhe des Oberen Personen-Panel wird abgerufen
        ' The height is copied from the upper panel before this panel is hidden further down.
        teilnehmer_verwaltungspanel.Height = personen_panel_maxheight 'Das Verwaltungspanel für die Person wird so skaliert, das es zur Gesamten size des Oberen Informationspanel passt
        teilnehmer_verwaltungspanel.Location = New Point(334, 346)
        ' AnchorStyles is a flag set, and -1 has every bit set. The panel is therefore anchored to
        ' top, bottom, left and right and stretches with the form.
        teilnehmer_verwaltungspanel.Anchor = -1
        ' A fixed height and position restore the grid layout after a search view may have changed
        ' it.
        teilnehmer_datagrid.Height = 444 'Die Datagridview der Suchergebnisse wird wieder auf den Normalen Wert angepasst, nach Suchübersicht
        teilnehmer_datagrid.Location = New Point(9, 27)
        ' -1 anchors the grid on all four sides, the same as the panel above.
        teilnehmer_datagrid.Anchor = -1
        person_endedit.Visible = True 'Der Vollbild Tab zum Bearbeiten wird angezeigt
        teilnehmer_bearbeitenpanel.Visible = True 'Es wird im Bereich Personenverwaltung das Voll Editor Bild angezeigt in der der Neue Teilnehmer angelegt werden kann
        teilnehmer_verwaltungspanel.Visible = False 'ein TMP Blind über das Personenverwaltungspanel wird angelegt, damit nicht mit anderen Funktionen der Personenverwaltung kollidiert wird
        ' The new participant takes the ID of the tournament that is currently active in the admin
        ' field.
        person_veranstaltungid.Text = adm_active_veranstaltung_id.Text 'Die Tunierid wird in der TextBox zur Übergabe/Zuweisung der ID zur Veranstaltung gesetzt
        person_modifydate.Clear() 'Um evtl. Fehler zu verhindern, wird das Modifydatum der Person leer gesetzt
        ' Green marks the add mode, as opposed to editing an existing participant.
        teilnehmer_bearbeitungsmode_colorpanel.BackColor = Color.LightGreen 'Das Wählbare Tool - Panel wird auf Grün gestellt, um zu signalisieren das die Person angelegt wird
        lbl_teilnehmer_headliner.Text = "Teilnehmer NEU" 'Label wird angepasst
        teilnehmer_verwaltungspanel.Visible = False 'TMP Blind wird erzeugt
    End Sub

    Private Sub person_addbtn_Click(sender As Object, e As EventArgs) Handles person_addbtn.Click
        PersonAdd() 'Funktion aufruf
    End Sub

    Private Sub person_newabort_Click(sender As Object, e As EventArgs) Handles person_newabort.Click
        ' The form is cleared first, then the participant list is reloaded, so the grid does not
        ' show what was being entered.
        PersonChangeFormClear() 'Funktioni - Aufruf
        LoadTeilnehmer()
    End Sub

#End Region

    '<--Veranstaltung -

    '<--Turnier-Einstellung -

#Region "Einstellung - Basisdaten"

#Region "Allgemein"

    Private Sub va_btn_savelaender_Click(sender As Object, e As EventArgs) Handles va_btn_savelaender.Click
        SaveLaender() 'Funktion aufruf
    End Sub

    Private Sub va_btn_savebogenklassen_Click(sender As Object, e As EventArgs) Handles va_btn_savebogenklassen.Click
        SaveBogenklassen() 'Funktion aufruf
    End Sub

    Private Sub va_btn_savealtersklassen_Click(sender As Object, e As EventArgs) Handles va_btn_savealtersklassen.Click
        SaveAltersklassen() 'Funktion aufruf
    End Sub

    Private Sub va_laenderliste_DoubleClick(sender As Object, e As EventArgs) Handles va_laenderliste.DoubleClick
        Dim land() = Split(va_laenderliste.SelectedItem, "-", 2) 'Zelleneinträge werden zerstückelt, der Name darf "-" enthalten
        If UBound(land) < 1 Then Exit Sub 'Kein Eintrag gewählt
        ' The old values go into the labels before the input boxes are filled, so the save routine
        ' can still see which entry was picked after the user edits the boxes.
        va_laenderkurzzeichenold.Text = land(0) 'Kurzzeichen frägt Eintrag der Seperierung ab
        va_laendernameold.Text = land(1) 'Name frägt Eintrag der Separierung ab
        va_laender_kurz.Text = land(0) 'Eingabefeld zum bearbeiten -Kurzzeichen wird gefüllt
        va_laender_name.Text = land(1) 'Eingabefeld zum bearbeiten - Name wird gefüllt
        va_btn_savelaender.Visible = True 'Änderungsbutton wird angezeigt
        va_btn_deletelaender.Visible = True 'Lösch-Button wird angezeigt
        va_laender_kurz.Visible = True 'Eingabefeld wird angezeigt
        va_laender_name.Visible = True 'Eingabefeld wird angezeigt
    End Sub

    Private Sub va_bogenklassenliste_DoubleClick(sender As Object, e As EventArgs) Handles va_bogenklassenliste.DoubleClick
        va_bogenklassennameold.Text = va_bogenklassenliste.SelectedItem  'Zellenauswahl wird übergeben
        va_bogenklassen_name.Text = va_bogenklassenliste.SelectedItem 'Zellenauswahl wird übergeben
        va_btn_savebogenklassen.Visible = True 'Änderungsbutton wird eingeblendet
        va_btn_deletebogenklassen.Visible = True 'Lösch-Button wird angezeigt
        va_bogenklassen_name.Visible = True
    End Sub

    Private Sub va_altersklassenliste_DoubleClick(sender As Object, e As EventArgs) Handles va_altersklassenliste.DoubleClick
        va_altersklassennameold.Text = va_altersklassenliste.SelectedItem 'Zellenauswahl wird übergeben
        va_altersklassen_name.Text = va_altersklassenliste.SelectedItem 'Zellenauswahl wird übergeben
        va_btn_savealtersklassen.Visible = True 'Änderungsbutton wird angezeigt
        va_btn_deletealtersklassen.Visible = True 'Lösch-Button wird angezeigt
        va_altersklassen_name.Visible = True
    End Sub

    ''' <summary>
    ''' All three SelectedIndexChanged handlers reset the editors of all three lists. This keeps at
    ''' most one list's edit fields visible. A double-click first changes the selection, so this
    ''' reset runs before the DoubleClick handler fills the fields.
    ''' </summary>
    Private Sub va_laenderliste_SelectedIndexChanged(sender As Object, e As EventArgs) Handles va_laenderliste.SelectedIndexChanged
        va_laenderkurzzeichenold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_laendernameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_laender_kurz.Text = "" 'Eingabebox des Kurzzeichens wird geleert
        va_laender_name.Text = "" 'Eingabebox des Namens wird geleert
        va_btn_savelaender.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletelaender.Visible = False 'Lösch-Button wird ausgeblendet
        va_laender_kurz.Visible = False 'Eingabefeld wird ausgeblendet
        va_laender_name.Visible = False 'Eingabefeld wird ausgeblendet
        va_bogenklassennameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_bogenklassen_name.Text = "" 'Eingabebox wird geleert
        va_btn_savebogenklassen.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletebogenklassen.Visible = False 'Lösch-Button wird ausgeblendet
        va_bogenklassen_name.Visible = False 'Eingabefeld wird ausgeblendet
        va_altersklassennameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_altersklassen_name.Text = "" 'Eingabebox wird geleert
        va_btn_savealtersklassen.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletealtersklassen.Visible = False 'Lösch-Button wird ausgeblendet
        va_altersklassen_name.Visible = False 'Eingabefeld wird ausgeblendet
    End Sub

    Private Sub va_bogenklassenliste_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles va_bogenklassenliste.SelectedIndexChanged
        va_laenderkurzzeichenold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_laendernameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_laender_kurz.Text = "" 'Eingabebox des Kurzzeichens wird geleert
        va_laender_name.Text = "" 'Eingabebox des Namens wird geleert
        va_btn_savelaender.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletelaender.Visible = False 'Lösch-Button wird ausgeblendet
        va_laender_kurz.Visible = False 'Eingabefeld wird ausgeblendet
        va_laender_name.Visible = False 'Eingabefeld wird ausgeblendet
        va_bogenklassennameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_bogenklassen_name.Text = "" 'Eingabebox wird geleert
        va_btn_savebogenklassen.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletebogenklassen.Visible = False 'Lösch-Button wird ausgeblendet
        va_bogenklassen_name.Visible = False 'Eingabefeld wird ausgeblendet
        va_altersklassennameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_altersklassen_name.Text = "" 'Eingabebox wird geleert
        va_btn_savealtersklassen.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletealtersklassen.Visible = False 'Lösch-Button wird ausgeblendet
        va_altersklassen_name.Visible = False 'Eingabefeld wird ausgeblendet
    End Sub

    Private Sub va_altersklassenliste_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles va_altersklassenliste.SelectedIndexChanged
        va_laenderkurzzeichenold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_laendernameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_laender_kurz.Text = "" 'Eingabebox des Kurzzeichens wird geleert
        va_laender_name.Text = "" 'Eingabebox des Namens wird geleert
        va_btn_savelaender.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletelaender.Visible = False 'Lösch-Button wird ausgeblendet
        va_laender_kurz.Visible = False 'Eingabefeld wird ausgeblendet
        va_laender_name.Visible = False 'Eingabefeld wird ausgeblendet
        va_bogenklassennameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_bogenklassen_name.Text = "" 'Eingabebox wird geleert
        va_btn_savebogenklassen.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletebogenklassen.Visible = False 'Lösch-Button wird ausgeblendet
        va_bogenklassen_name.Visible = False 'Eingabefeld wird ausgeblendet
        va_altersklassennameold.Text = "-" 'Zwischeneintrag wird auf "-" gesetzt
        va_altersklassen_name.Text = "" 'Eingabebox wird geleert
        va_btn_savealtersklassen.Visible = False 'Änderungsbutton wird ausgeblendet
        va_btn_deletealtersklassen.Visible = False 'Lösch-Button wird ausgeblendet
        va_altersklassen_name.Visible = False 'Eingabefeld wird ausgeblendet
    End Sub

    Private Sub va_btn_deletelaender_Click(sender As Object, e As EventArgs) Handles va_btn_deletelaender.Click
        DeleteLaender() 'Funktion aufruf
    End Sub

    Private Sub va_btn_deletebogenklassen_Click(sender As Object, e As EventArgs) Handles va_btn_deletebogenklassen.Click
        DeleteBogenklassen() 'Funktion aufruf
    End Sub

    Private Sub va_btn_deletealtersklassen_Click(sender As Object, e As EventArgs) Handles va_btn_deletealtersklassen.Click
        DeleteAltersklassen() 'Funktion aufruf
    End Sub

    Private Sub va_btn_addland_Click(sender As Object, e As EventArgs) Handles va_btn_addland.Click
        ' Setting SelectedIndex to -1 raises SelectedIndexChanged when something was selected. The
        ' reset below also runs explicitly, so the state is the same when nothing was selected.
        va_laenderliste.SelectedIndex = -1
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        va_btn_addland.Visible = False
        va_btn_addbogenklasse.Visible = False
        va_btn_addaltersklasse.Visible = False
        btn_refresh_laender.Visible = False
        btn_refresh_bogenklassen.Visible = False
        btn_refresh_altersklassen.Visible = False
        ' The lists are disabled and the add and refresh buttons are hidden, so no other
        ' selection, edit or add can start while this add mode is open.
        va_laenderliste.Enabled = False
        va_bogenklassenliste.Enabled = False
        va_altersklassenliste.Enabled = False
        ' The Land input boxes are shown only after the general reset above, which hides them.
        ' Swapping the order would leave them hidden.
        va_laender_kurz.Visible = True
        va_laender_name.Visible = True
        va_btn_laenderaddsave.Visible = True
        va_btn_laenderaddabort.Visible = True
        va_laender_colorpanel.Visible = True
    End Sub

    Private Sub va_btn_addbogenklasse_Click(sender As Object, e As EventArgs) Handles va_btn_addbogenklasse.Click
        va_bogenklassenliste.SelectedIndex = -1
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        va_btn_addland.Visible = False
        va_btn_addbogenklasse.Visible = False
        va_btn_addaltersklasse.Visible = False
        btn_refresh_laender.Visible = False
        btn_refresh_bogenklassen.Visible = False
        btn_refresh_altersklassen.Visible = False
        va_laenderliste.Enabled = False
        va_bogenklassenliste.Enabled = False
        va_altersklassenliste.Enabled = False
        ' The Bogenklasse input box is shown after the general reset, which hides it.
        va_bogenklassen_name.Visible = True
        va_btn_bogenklasseaddsave.Visible = True
        va_btn_bogenklasseaddabort.Visible = True
        va_bogenklasse_colorpanel.Visible = True
    End Sub

    Private Sub va_btn_addaltersklasse_Click(sender As Object, e As EventArgs) Handles va_btn_addaltersklasse.Click
        va_altersklassenliste.SelectedIndex = -1
        va_laenderkurzzeichenold.Text = "-"
        va_laendernameold.Text = "-"
        va_laender_kurz.Text = ""
        va_laender_name.Text = ""
        va_btn_savelaender.Visible = False
        va_btn_deletelaender.Visible = False
        va_laender_kurz.Visible = False
        va_laender_name.Visible = False
        va_bogenklassennameold.Text = "-"
        va_bogenklassen_name.Text = ""
        va_btn_savebogenklassen.Visible = False
        va_btn_deletebogenklassen.Visible = False
        va_bogenklassen_name.Visible = False
        va_altersklassennameold.Text = "-"
        va_altersklassen_name.Text = ""
        va_btn_savealtersklassen.Visible = False
        va_btn_deletealtersklassen.Visible = False
        va_altersklassen_name.Visible = False
        va_btn_addland.Visible = False
        va_btn_addbogenklasse.Visible = False
        va_btn_addaltersklasse.Visible = False
        btn_refresh_laender.Visible = False
        btn_refresh_bogenklassen.Visible = False
        btn_refresh_altersklassen.Visible = False
        va_laenderliste.Enabled = False
        va_bogenklassenliste.Enabled = False
        va_altersklassenliste.Enabled = False
        ' The Altersklasse input box is shown after the general reset, which hides it.
        va_altersklassen_name.Visible = True
        va_btn_altersklasseaddsave.Visible = True
        va_btn_altersklasseaddabort.Visible = True
        va_altersklasse_colorpanel.Visible = True
    End Sub

    Private Sub va_btn_laenderaddsave_Click(sender As Object, e As EventArgs) Handles va_btn_laenderaddsave.Click
        AddLand() 'Funktion Aufrufen
    End Sub

    Private Sub va_btn_laenderaddabort_Click(sender As Object, e As EventArgs) Handles va_btn_laenderaddabort.Click
        AddLandAbort() 'Funktion Aufrufen
    End Sub

    Private Sub va_btn_bogenklasseaddsave_Click(sender As Object, e As EventArgs) Handles va_btn_bogenklasseaddsave.Click
        AddBogenklasse() 'Funktion Aufrufen
    End Sub

    Private Sub va_btn_bogenklasseaddabort_Click(sender As Object, e As EventArgs) Handles va_btn_bogenklasseaddabort.Click
        AddBogenklasseAbort() 'Funktion Aufrufen
    End Sub

    Private Sub va_btn_altersklasseaddsave_Click(sender As Object, e As EventArgs) Handles va_btn_altersklasseaddsave.Click
        AddAltersklasse() 'Funktion Aufrufen
    End Sub

    Private Sub va_btn_altersklasseaddabort_Click(sender As Object, e As EventArgs) Handles va_btn_altersklasseaddabort.Click
        AddAltersklasseAbort() 'Funktion Aufrufen
    End Sub

    Private Sub btn_refresh_laender_Click(sender As Object, e As EventArgs) Handles btn_refresh_laender.Click
        ' The list is reloaded first, and the add-abort routine runs afterwards.
        LoadLaender() 'Funktion Aufrufen
        AddLandAbort() 'Funktion Aufrufen
    End Sub

    Private Sub btn_refresh_bogenklassen_Click(sender As Object, e As EventArgs) Handles btn_refresh_bogenklassen.Click
        ' The reload comes before the abort routine, as for the Land list.
        LoadBogenklassen() 'Funktion Aufrufen
        AddBogenklasseAbort()
    End Sub

    Private Sub btn_refresh_altersklassen_Click(sender As Object, e As EventArgs) Handles btn_refresh_altersklassen.Click
        ' The reload comes before the abort routine, as for the Land list.
        LoadAltersklassen() 'Funktion Aufrufen
        AddAltersklasseAbort()
    End Sub


#End Region

#Region "Turnier"

    Private Sub va_btn_tunierbearbeiten_Click(sender As Object, e As EventArgs) Handles va_btn_tunierbearbeiten.Click
        ' MsgBox with the Exclamation style only offers OK, so the edit always proceeds after the
        ' warning.
        MsgBox("Das Bearbeiten des Tunieres erfordert ggf. ein Programmneustart. " & vbCrLf & "Nicht gespeicherte Inhalte können dabei verloren gehen.", MsgBoxStyle.Exclamation, "Warnung")
        EditVeranstaltung() 'Funktion Aufrufen
    End Sub

    Private Sub btn_tunierabort_Click(sender As Object, e As EventArgs) Handles btn_tunierabort.Click
        EditVeranstaltungAbort() 'Funktion Aufrufen
    End Sub

    Private Sub btn_tuniersave_Click(sender As Object, e As EventArgs) Handles btn_tuniersave.Click
        EditVeranstaltungSave() 'Funktion Aufrufen
    End Sub

#End Region

#End Region

    '<--- Wertungen Arbeitsblatt --->
#Region "Wertungen"

#Region "Skillboard"

    ''' <summary>
    ''' CellValueChanged fires for every changed cell value, including values written from code, so
    ''' the label check below is the only gate.
    ''' </summary>
    Private Sub skillboard_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles skillboard.CellValueChanged
        ' This is a string comparison, not a numeric one: "1", "2" and "10" pass, while "0" and an
        ' empty label do not. SkillboardUpdate only runs while the label holds such a value.
        If skillboard_initiator_value.Text >= "1" Then
            SkillboardUpdate() 'Funktion Aufrufen
        End If
    End Sub

#End Region

#Region "Auswertung Badge"

    '<--- Wertungen Auswertung --->
#Region "Wertungen Auswertung"

#Region "Auswertung"

#Region "Badge"

    Private Sub report_auswertungliste_DoubleClick(sender As Object, e As EventArgs) Handles report_auswertungliste.DoubleClick
        ' A double-click beside the entries, with nothing selected, opens nothing.
        If report_auswertungliste.SelectedItem Is Nothing Then Exit Sub
        Dim path As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        report_fileurltxt.Clear()
        ' The file path is the program folder plus "\reports\" plus the entry's file name (Mono's
        ' FileInfo.ToString gives the full path). For example, entry "a.html" gives
        ' "<programfolder>\reports\a.html".
        report_fileurltxt.Text = path & "\reports\" & report_auswertungliste.SelectedItem.Name
        ' The path is placed in the text box before the load call.
        ReportLoadAnzeige()
    End Sub

    Private Sub report_auswertung_gesamt_Click(sender As Object, e As EventArgs) Handles report_auswertung_gesamt.Click
        AUSWERTUNG_ALL_LOAD()
    End Sub

#End Region

#End Region

#End Region

#End Region

#End Region

#End Region

#Region "Dashboard"

    Private Sub dashboard_search_KeyDown(sender As Object, e As KeyEventArgs) Handles dashboard_search.KeyDown
        ' Enter only acts when the box holds text. Any non-empty string compares greater than "".
        ' "And" evaluates both sides, unlike "AndAlso".
        If e.KeyCode = Keys.Enter And dashboard_search.Text > "" Then
            MsgBox(dashboard_search.Text)
            ' The box is cleared after the message closes, so the same text is not shown twice.
            dashboard_search.Clear()
        End If
    End Sub

    Private Sub dash_search_picbox_Click(sender As Object, e As EventArgs) Handles dash_search_picbox.Click
        ' The click path uses the same non-empty rule as the Enter key in the handler above.
        If dashboard_search.Text > "" Then
            MsgBox(dashboard_search.Text)
            dashboard_search.Clear()
        End If
    End Sub

#End Region

#Region "Teilnehmerübersicht"

    Private Sub teilnehmer_btn_import_Click(sender As Object, e As EventArgs) Handles teilnehmer_btn_import.Click
        ' The importer form opens non-modally, so this form stays usable while it is open.
        importer.Show()
    End Sub

    Private Sub teilnehmer_btn_export_Click(sender As Object, e As EventArgs) Handles teilnehmer_btn_export.Click

    End Sub

#End Region

    Private Sub teilnehmer_btn_change_Click(sender As Object, e As EventArgs) Handles teilnehmer_btn_change.Click

    End Sub

    Private Sub report_btn_print_Click(sender As Object, e As EventArgs) Handles report_btn_print.Click
        ' The print dialog prints the document currently loaded in the browser control, which is
        ' the report opened from the list.
        report_webbrowser.ShowPrintDialog() 'Drucker öffnen
    End Sub

End Class
