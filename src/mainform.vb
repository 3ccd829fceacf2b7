' Declares part of a Windows Forms window class: class-level fields that hold the values of one
' event and of one row each from its country, bow class, age class and person lists, together with
' report, list and search controls declared WithEvents. Because the class is partial, every field
' here is visible to all other parts of the same class, which share this single set of values.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class mainform
    Inherits System.Windows.Forms.Form

    'GLOBALE VARIABLEN
    Dim sModifydate As String
    ''' <summary>
    ''' Dim at class level makes these fields Private, so only members of this class, in any of its
    ''' partial parts, can read or change them.
    ''' </summary>
    Dim sAlleVeranstaltungen As String
    ''' <summary>
    ''' Typed Integer despite the s prefix of its neighbours, so it holds a whole number.
    ''' </summary>
    Dim sVeranstaltungsID As Integer
    'VARIABLEN FÜR AKTIVE VERANSTALTUNG
    Dim v_id As Integer
    Dim v_name As String
    Dim v_ort As String
    Dim v_datum As String
    Dim v_zusatz As String
    Dim v_veranstalter As String
    Dim v_tunierleiter As String
    Dim v_schiedsrichter As String
    Dim v_grafikpfad As String
    Dim v_active As String
    Dim v_modify_date As String
    'VARIABLEN FÜR AKTIVE VERANSTALTUNG - LAENDER LISTE
    Dim l_id As Integer
    Dim l_name As String
    Dim l_kurzzeichen As String
    Dim l_veranstaltung As Integer
    Dim l_modify_date As String
    'VARIABLEN FÜR AKTIVE VERANSTALTUNG - BOGENKLASSEN LISTE
    Dim b_id As Integer
    Dim b_name As String
    Dim b_veranstaltung As Integer
    Dim b_modify_date As String
    'VARIABLEN FÜR AKTIVE VERANSTALTUNG - ALTERSKLASSEN LISTE
    Dim a_id As Integer
    Dim a_name As String
    Dim a_veranstaltung As Integer
    Dim a_modify_date As String
    'VARIABLEN FÜR AKTIVE VERANSTALTUNG - PERSONEN LISTE
    Dim p_id As Integer
    Dim p_vorname As String
    Dim p_nachname As String
    Dim p_verein As String
    Dim p_land As String
    Dim p_bogenklasse As String
    Dim p_altersklasse As String
    Dim p_gruppe As String
    Dim p_lizenz As Integer
    Dim p_gast As Integer
    Dim p_aktiv As Integer
    Dim p_bezahlt As Integer
    Dim p_bezahlt_datum As String
    Dim p_bezahlt_summe As String
    Dim p_email As String
    Dim p_mobile As String
    Dim p_twenty As Integer
    Dim p_eighteen As Integer
    Dim p_total As Integer
    Dim p_veranstaltung As Integer
    Dim p_modify_date As String

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend exposes each control to the whole assembly; WithEvents lets methods bind to its
    ''' events with Handles clauses, and assigning a new control to the field moves those bindings
    ''' to it.
    ''' </summary>
    Friend WithEvents report_auswertungenlistepanel As Panel
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents report_auswertungliste As ListBox
    Friend WithEvents report_auswertungliste_refresh As PictureBox
    Friend WithEvents Label66 As Label
    Friend WithEvents report_webbrowser As WebBrowser
    Friend WithEvents report_btn_print As Button
    Friend WithEvents report_fileurltxt As TextBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents Label69 As Label
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents Label70 As Label
    Friend WithEvents report_auswertung_gesamt As PictureBox
    Friend WithEvents Label62 As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Label63 As Label
    Friend WithEvents report_btn_saveword As Button
    Friend WithEvents report_btn_savepdf As Button
    Friend WithEvents report_personen_liste As ListBox
    Friend WithEvents report_bogenalterklassen_liste As ListBox
    Friend WithEvents dash_vornachname_personsearch_liste As ListBox
End Class
