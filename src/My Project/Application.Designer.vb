Namespace My

    'Start des Programms: solange die Datenbank noch nicht angelegt ist, öffnet der Einrichtungs-Wizard,
    'danach das Hauptfenster.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            'Der Wizard legt seine Datenbanken in data/database/ an, der Ordner muss vorher bestehen.
            Global.System.IO.Directory.CreateDirectory("data/database")
            If Global.System.IO.File.Exists("data/database/3dskillboard.s3db") Then
                Me.MainForm = Global._3D_Skillboard.mainform
            Else
                Me.MainForm = Global._3D_Skillboard.wizard
            End If
        End Sub
    End Class
End Namespace
