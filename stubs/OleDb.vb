'Stand-in für System.Data.OleDb unter Mono, das kein OleDb hat (nur beim Bau außerhalb von Windows im
'Programm): liest die Tabelle, die das SELECT nennt, aus der Excel-Arbeitsmappe in "Data Source" der
'Verbindungszeichenfolge, mit ExcelDataReader. Die erste Zeile gibt die Spaltennamen, wie beim ACE-Provider.
'Nur die Mitglieder, die Importer.vb aufruft.
Imports System.IO
Imports ExcelDataReader

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Private ReadOnly connectionString As String

        Public Sub New(connectionString As String)
            Me.connectionString = connectionString
        End Sub

        ''' <summary>Pfad der Arbeitsmappe aus "Data Source=...;"</summary>
        Friend ReadOnly Property DataSource As String
            Get
                For Each teil In connectionString.Split(";"c)
                    Dim paar = teil.Split({"="c}, 2)
                    If paar.Length = 2 AndAlso paar(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return paar(1).Trim
                    End If
                Next
                Throw New InvalidOperationException("Die Verbindungszeichenfolge nennt keine Data Source.")
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter

        Private ReadOnly selectCommandText As String
        Private ReadOnly connection As OleDbConnection

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.selectCommandText = selectCommandText
            connection = selectConnection
        End Sub

        ''' <summary>Füllt eine Tabelle mit dem Blatt aus "select * from [Blatt$]"; gibt die Zahl der Zeilen zurück.</summary>
        Public Function Fill(dataSet As DataSet) As Integer
            Dim anfang = selectCommandText.IndexOf("["c)
            Dim ende = selectCommandText.IndexOf("$]", anfang + 1)
            If anfang < 0 OrElse ende < 0 Then
                Throw New InvalidOperationException("Das SELECT nennt kein Tabellenblatt: " & selectCommandText)
            End If
            Dim blatt = selectCommandText.Substring(anfang + 1, ende - anfang - 1)

            Using stream = File.Open(connection.DataSource, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using reader = ExcelReaderFactory.CreateReader(stream)
                    Do
                        If reader.Name = blatt Then
                            Dim tabelle = dataSet.Tables.Add(blatt & "$")
                            If reader.Read() Then
                                For i = 0 To reader.FieldCount - 1
                                    Dim name = If(reader.GetValue(i), "").ToString
                                    tabelle.Columns.Add(If(name = "" OrElse tabelle.Columns.Contains(name), "F" & (i + 1), name))
                                Next
                            End If
                            While reader.Read()
                                Dim werte(reader.FieldCount - 1) As Object
                                Dim leer = True
                                For i = 0 To reader.FieldCount - 1
                                    werte(i) = If(reader.GetValue(i), DBNull.Value)
                                    If Not IsDBNull(werte(i)) AndAlso werte(i).ToString <> "" Then leer = False
                                Next
                                If Not leer Then tabelle.Rows.Add(werte)
                            End While
                            Return tabelle.Rows.Count
                        End If
                    Loop While reader.NextResult()
                End Using
            End Using
            Throw New InvalidOperationException("Das Tabellenblatt '" & blatt & "' gibt es in der Arbeitsmappe nicht.")
        End Function
    End Class
End Namespace
