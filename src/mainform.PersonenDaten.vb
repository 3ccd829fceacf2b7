' Groups one person's record into a nested value type on mainform: six text fields and seven
' integer fields, all filled through one constructor and flattened by ToString into a single
' comma-separated line.
Imports System.Data.SQLite

Partial Public Class mainform
    Inherits System.Windows.Forms.Form

    Public Structure PersonenDaten
        ''' <summary>
        ''' Dim inside a Structure makes these fields Public, so other code can read and write them
        ''' directly.
        ''' </summary>
        Dim Vorname, Nachname, Verein, Bundesland, Bogenklasse, Altersklasse As String
        Dim Total, Twenty, Eighteen, Lizenz, Bezahlt, Gast, Aktiv As Integer
        ''' <summary>
        ''' Parameters map one-to-one onto fields in declaration order; the parameterless default
        ''' instead leaves strings Nothing and integers 0.
        ''' </summary>
        Public Sub New(vorname As String, nachname As String, verein As String, bundesland As String, bogenklasse As String, altersklasse As String, total As Integer, twenty As Integer, eighteen As Integer, lizenz As Integer, bezahlt As Integer, gast As Integer, aktiv As Integer)
            Me.Vorname = vorname
            Me.Nachname = nachname
            Me.Verein = verein
            Me.Bundesland = bundesland
            Me.Bogenklasse = bogenklasse
            Me.Altersklasse = altersklasse
            Me.Total = total
            Me.Twenty = twenty
            Me.Eighteen = eighteen
            Me.Lizenz = lizenz
            Me.Bezahlt = bezahlt
            Me.Gast = gast
            Me.Aktiv = aktiv
        End Sub
        Public Overrides Function ToString() As String
            ' Values are joined with ", " in declaration order; a Nothing string appears as empty
            ' text, and the integers print as plain digits.
            Return String.Format("{0}, {1}, {2}, {3}, {4}, {5}, {6}, {7}, {8}, {9}, {10}, {11}, {12}", New Object() {Me.Vorname, Me.Nachname, Me.Verein, Me.Bundesland, Me.Bogenklasse, Me.Altersklasse, Me.Total, Me.Twenty, Me.Eighteen, Me.Lizenz, Me.Bezahlt, Me.Gast, Me.Aktiv})
        End Function
    End Structure
End Class
