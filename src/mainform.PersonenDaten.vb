Imports System.Data.SQLite

Partial Public Class mainform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning or passing this structure copies all thirteen fields, so edits to a copy never
    ''' reach the original.
    ''' </summary>
    Public Structure PersonenDaten
        Dim Vorname, Nachname, Verein, Bundesland, Bogenklasse, Altersklasse As String
        Dim Total, Twenty, Eighteen, Lizenz, Bezahlt, Gast, Aktiv As Integer
        ''' <summary>
        ''' Arguments map to the fields by position. Six share String and seven share Integer, so
        ''' swapped arguments still compile.
        ''' </summary>
        Public Sub New(vn As String, nn As String, vv As String, bl As String, bb As String, aa As String, tt As Integer, tw As Integer, ee As Integer, zz As Integer, bz As Integer, gg As Integer, ak As Integer)
            Vorname = vn
            Nachname = nn
            Verein = vv
            Bundesland = bl
            Bogenklasse = bb
            Altersklasse = aa
            Total = tt
            Twenty = tw
            Eighteen = ee
            Lizenz = zz
            Bezahlt = bz
            Gast = gg
            Aktiv = ak
        End Sub
        Public Overrides Function ToString() As String
            ' Lists all thirteen fields in declaration order, separated by ", ". A comma inside a
            ' name or club makes the parts ambiguous to split back, and Nothing strings appear as
            ' empty text.
            Return String.Format("{0}, {1}, {2}, {3}, {4}, {5}, {6}, {7}, {8}, {9}, {10}, {11}, {12}", New Object() {Me.Vorname, Me.Nachname, Me.Verein, Me.Bundesland, Me.Bogenklasse, Me.Altersklasse, Me.Total, Me.Twenty, Me.Eighteen, Me.Lizenz, Me.Bezahlt, Me.Gast, Me.Aktiv})
        End Function
    End Structure
End Class
