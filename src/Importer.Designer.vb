<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class importer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(importer))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.imp_filepathtxt = New System.Windows.Forms.TextBox()
        Me.imp_btn_filedialog = New System.Windows.Forms.Button()
        Me.imp_radio_bogenklasse = New System.Windows.Forms.CheckBox()
        Me.imp_radio_altersklasse = New System.Windows.Forms.CheckBox()
        Me.imp_radio_laender = New System.Windows.Forms.CheckBox()
        Me.imp_radio_checkdouble = New System.Windows.Forms.CheckBox()
        Me.imp_btn_import = New System.Windows.Forms.Button()
        Me.imp_veranstaltung = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.imp_btn_abort = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.imp_mainpanel = New System.Windows.Forms.Panel()
        Me.imp_progressbar = New System.Windows.Forms.ProgressBar()
        Me.imp_progresstxt = New System.Windows.Forms.Label()
        Me.imp_import_listbox = New System.Windows.Forms.ListBox()
        Me.imp_exceldatagridview = New System.Windows.Forms.DataGridView()
        Me.imp_checklistbox = New System.Windows.Forms.ListBox()
        Me.imp_itmexists = New System.Windows.Forms.TextBox()
        Me.imp_mainpanel.SuspendLayout()
        CType(Me.imp_exceldatagridview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(453, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Wichtig: Nutze die dem Programm beiliegende Excel Vorlage zum importieren von Tei" &
    "lnehmern," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "andernfalls kann es zu gravierenden Problemen oder Abbruch des Imports kom" &
    "men."
        '
        'imp_filepathtxt
        '
        Me.imp_filepathtxt.Location = New System.Drawing.Point(9, 115)
        Me.imp_filepathtxt.Name = "imp_filepathtxt"
        Me.imp_filepathtxt.Size = New System.Drawing.Size(311, 20)
        Me.imp_filepathtxt.TabIndex = 1
        '
        'imp_btn_filedialog
        '
        Me.imp_btn_filedialog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_btn_filedialog.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.imp_btn_filedialog.Location = New System.Drawing.Point(330, 115)
        Me.imp_btn_filedialog.Name = "imp_btn_filedialog"
        Me.imp_btn_filedialog.Size = New System.Drawing.Size(129, 20)
        Me.imp_btn_filedialog.TabIndex = 2
        Me.imp_btn_filedialog.Text = "Durchsuchen"
        Me.imp_btn_filedialog.UseVisualStyleBackColor = True
        '
        'imp_radio_bogenklasse
        '
        Me.imp_radio_bogenklasse.AutoSize = True
        Me.imp_radio_bogenklasse.Checked = True
        Me.imp_radio_bogenklasse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.imp_radio_bogenklasse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_radio_bogenklasse.Location = New System.Drawing.Point(9, 141)
        Me.imp_radio_bogenklasse.Name = "imp_radio_bogenklasse"
        Me.imp_radio_bogenklasse.Size = New System.Drawing.Size(227, 17)
        Me.imp_radio_bogenklasse.TabIndex = 3
        Me.imp_radio_bogenklasse.Text = "Nicht existierende Bogenklassen anlegen?"
        Me.imp_radio_bogenklasse.ThreeState = True
        Me.imp_radio_bogenklasse.UseVisualStyleBackColor = True
        '
        'imp_radio_altersklasse
        '
        Me.imp_radio_altersklasse.AutoSize = True
        Me.imp_radio_altersklasse.Checked = True
        Me.imp_radio_altersklasse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.imp_radio_altersklasse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_radio_altersklasse.Location = New System.Drawing.Point(9, 164)
        Me.imp_radio_altersklasse.Name = "imp_radio_altersklasse"
        Me.imp_radio_altersklasse.Size = New System.Drawing.Size(222, 17)
        Me.imp_radio_altersklasse.TabIndex = 4
        Me.imp_radio_altersklasse.Text = "Nicht existierende Altersklassen anlegen?"
        Me.imp_radio_altersklasse.ThreeState = True
        Me.imp_radio_altersklasse.UseVisualStyleBackColor = True
        '
        'imp_radio_laender
        '
        Me.imp_radio_laender.AutoSize = True
        Me.imp_radio_laender.Checked = True
        Me.imp_radio_laender.CheckState = System.Windows.Forms.CheckState.Checked
        Me.imp_radio_laender.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_radio_laender.Location = New System.Drawing.Point(9, 187)
        Me.imp_radio_laender.Name = "imp_radio_laender"
        Me.imp_radio_laender.Size = New System.Drawing.Size(193, 17)
        Me.imp_radio_laender.TabIndex = 5
        Me.imp_radio_laender.Text = "Nicht existierende Länder anlegen?"
        Me.imp_radio_laender.ThreeState = True
        Me.imp_radio_laender.UseVisualStyleBackColor = True
        '
        'imp_radio_checkdouble
        '
        Me.imp_radio_checkdouble.AutoSize = True
        Me.imp_radio_checkdouble.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_radio_checkdouble.Location = New System.Drawing.Point(242, 141)
        Me.imp_radio_checkdouble.Name = "imp_radio_checkdouble"
        Me.imp_radio_checkdouble.Size = New System.Drawing.Size(214, 17)
        Me.imp_radio_checkdouble.TabIndex = 6
        Me.imp_radio_checkdouble.Text = "Doppelte Personen Einträge ignorieren?"
        Me.imp_radio_checkdouble.UseVisualStyleBackColor = True
        Me.imp_radio_checkdouble.Visible = False
        '
        'imp_btn_import
        '
        Me.imp_btn_import.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_btn_import.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.imp_btn_import.Location = New System.Drawing.Point(330, 225)
        Me.imp_btn_import.Name = "imp_btn_import"
        Me.imp_btn_import.Size = New System.Drawing.Size(129, 20)
        Me.imp_btn_import.TabIndex = 7
        Me.imp_btn_import.Text = "IMPORT Starten"
        Me.imp_btn_import.UseVisualStyleBackColor = True
        '
        'imp_veranstaltung
        '
        Me.imp_veranstaltung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_veranstaltung.FormattingEnabled = True
        Me.imp_veranstaltung.Location = New System.Drawing.Point(9, 60)
        Me.imp_veranstaltung.Name = "imp_veranstaltung"
        Me.imp_veranstaltung.Size = New System.Drawing.Size(138, 21)
        Me.imp_veranstaltung.TabIndex = 8
        Me.imp_veranstaltung.Text = "--- Wähle ---"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Wähle Tunier:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Wähle die zu importierende Date:"
        '
        'imp_btn_abort
        '
        Me.imp_btn_abort.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imp_btn_abort.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.imp_btn_abort.Location = New System.Drawing.Point(6, 225)
        Me.imp_btn_abort.Name = "imp_btn_abort"
        Me.imp_btn_abort.Size = New System.Drawing.Size(129, 20)
        Me.imp_btn_abort.TabIndex = 11
        Me.imp_btn_abort.Text = "Abbrechen"
        Me.imp_btn_abort.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "IMPORT.xlsx"
        '
        'imp_mainpanel
        '
        Me.imp_mainpanel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.imp_mainpanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imp_mainpanel.Controls.Add(Me.Label1)
        Me.imp_mainpanel.Controls.Add(Me.imp_btn_abort)
        Me.imp_mainpanel.Controls.Add(Me.imp_filepathtxt)
        Me.imp_mainpanel.Controls.Add(Me.Label3)
        Me.imp_mainpanel.Controls.Add(Me.imp_btn_filedialog)
        Me.imp_mainpanel.Controls.Add(Me.Label2)
        Me.imp_mainpanel.Controls.Add(Me.imp_radio_bogenklasse)
        Me.imp_mainpanel.Controls.Add(Me.imp_veranstaltung)
        Me.imp_mainpanel.Controls.Add(Me.imp_radio_altersklasse)
        Me.imp_mainpanel.Controls.Add(Me.imp_btn_import)
        Me.imp_mainpanel.Controls.Add(Me.imp_radio_laender)
        Me.imp_mainpanel.Controls.Add(Me.imp_radio_checkdouble)
        Me.imp_mainpanel.Location = New System.Drawing.Point(12, 12)
        Me.imp_mainpanel.Name = "imp_mainpanel"
        Me.imp_mainpanel.Size = New System.Drawing.Size(470, 252)
        Me.imp_mainpanel.TabIndex = 12
        '
        'imp_progressbar
        '
        Me.imp_progressbar.Location = New System.Drawing.Point(15, 110)
        Me.imp_progressbar.MarqueeAnimationSpeed = 80
        Me.imp_progressbar.Maximum = 1500
        Me.imp_progressbar.Name = "imp_progressbar"
        Me.imp_progressbar.Size = New System.Drawing.Size(464, 13)
        Me.imp_progressbar.Step = 1
        Me.imp_progressbar.TabIndex = 13
        '
        'imp_progresstxt
        '
        Me.imp_progresstxt.AutoSize = True
        Me.imp_progresstxt.Location = New System.Drawing.Point(12, 94)
        Me.imp_progresstxt.Name = "imp_progresstxt"
        Me.imp_progresstxt.Size = New System.Drawing.Size(69, 13)
        Me.imp_progresstxt.TabIndex = 14
        Me.imp_progresstxt.Text = "Start import..."
        '
        'imp_import_listbox
        '
        Me.imp_import_listbox.FormattingEnabled = True
        Me.imp_import_listbox.HorizontalScrollbar = True
        Me.imp_import_listbox.Location = New System.Drawing.Point(624, 12)
        Me.imp_import_listbox.Name = "imp_import_listbox"
        Me.imp_import_listbox.Size = New System.Drawing.Size(123, 251)
        Me.imp_import_listbox.TabIndex = 12
        Me.imp_import_listbox.Visible = False
        '
        'imp_exceldatagridview
        '
        Me.imp_exceldatagridview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.imp_exceldatagridview.Location = New System.Drawing.Point(488, 12)
        Me.imp_exceldatagridview.Name = "imp_exceldatagridview"
        Me.imp_exceldatagridview.Size = New System.Drawing.Size(130, 252)
        Me.imp_exceldatagridview.TabIndex = 13
        Me.imp_exceldatagridview.Visible = False
        '
        'imp_checklistbox
        '
        Me.imp_checklistbox.FormattingEnabled = True
        Me.imp_checklistbox.HorizontalScrollbar = True
        Me.imp_checklistbox.Location = New System.Drawing.Point(753, 12)
        Me.imp_checklistbox.Name = "imp_checklistbox"
        Me.imp_checklistbox.Size = New System.Drawing.Size(123, 251)
        Me.imp_checklistbox.TabIndex = 15
        Me.imp_checklistbox.Visible = False
        '
        'imp_itmexists
        '
        Me.imp_itmexists.Location = New System.Drawing.Point(882, 244)
        Me.imp_itmexists.Name = "imp_itmexists"
        Me.imp_itmexists.Size = New System.Drawing.Size(32, 20)
        Me.imp_itmexists.TabIndex = 16
        Me.imp_itmexists.Text = "0"
        Me.imp_itmexists.Visible = False
        '
        'importer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(493, 276)
        Me.Controls.Add(Me.imp_itmexists)
        Me.Controls.Add(Me.imp_checklistbox)
        Me.Controls.Add(Me.imp_import_listbox)
        Me.Controls.Add(Me.imp_exceldatagridview)
        Me.Controls.Add(Me.imp_mainpanel)
        Me.Controls.Add(Me.imp_progresstxt)
        Me.Controls.Add(Me.imp_progressbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "importer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "3D Skillboard - Teilnehmer Importieren"
        Me.TopMost = True
        Me.imp_mainpanel.ResumeLayout(False)
        Me.imp_mainpanel.PerformLayout()
        CType(Me.imp_exceldatagridview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents imp_filepathtxt As TextBox
    Friend WithEvents imp_btn_filedialog As Button
    Friend WithEvents imp_radio_bogenklasse As CheckBox
    Friend WithEvents imp_radio_altersklasse As CheckBox
    Friend WithEvents imp_radio_laender As CheckBox
    Friend WithEvents imp_radio_checkdouble As CheckBox
    Friend WithEvents imp_btn_import As Button
    Friend WithEvents imp_veranstaltung As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents imp_btn_abort As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents imp_mainpanel As Panel
    Friend WithEvents imp_progressbar As ProgressBar
    Friend WithEvents imp_progresstxt As Label
    Friend WithEvents imp_import_listbox As ListBox
    Friend WithEvents imp_exceldatagridview As DataGridView
    Friend WithEvents imp_checklistbox As ListBox
    Friend WithEvents imp_itmexists As TextBox
End Class
