<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(wizard))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.content_sql = New System.Windows.Forms.TextBox()
        Me.settings_sql = New System.Windows.Forms.TextBox()
        Me.success_3 = New System.Windows.Forms.PictureBox()
        Me.success_1 = New System.Windows.Forms.PictureBox()
        Me.success_2 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_dashboard = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btn_wizard_next = New System.Windows.Forms.Button()
        Me.btn_wizard_back = New System.Windows.Forms.Button()
        Me.wizard_tabcontrol = New System.Windows.Forms.TabControl()
        Me.tab_welcome = New System.Windows.Forms.TabPage()
        Me.tab_db = New System.Windows.Forms.TabPage()
        Me.error_message = New System.Windows.Forms.Label()
        Me.konfiguration_panel = New System.Windows.Forms.Panel()
        Me.btn_settingssave = New System.Windows.Forms.Button()
        Me.lbl_adminpw = New System.Windows.Forms.Label()
        Me.settings_adminpw = New System.Windows.Forms.TextBox()
        Me.settings_debugmode = New System.Windows.Forms.CheckBox()
        Me.lbl_updatefileformat = New System.Windows.Forms.Label()
        Me.settings_updatefileformat = New System.Windows.Forms.TextBox()
        Me.lbl_updateurl = New System.Windows.Forms.Label()
        Me.settings_updateurl = New System.Windows.Forms.TextBox()
        Me.lbl_ping = New System.Windows.Forms.Label()
        Me.settings_ping = New System.Windows.Forms.TextBox()
        Me.lbl_profilename = New System.Windows.Forms.Label()
        Me.settings_profilname = New System.Windows.Forms.TextBox()
        Me.settings_autoupdate = New System.Windows.Forms.CheckBox()
        Me.settings_fullscreen = New System.Windows.Forms.CheckBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tab_end = New System.Windows.Forms.TabPage()
        Me.va_error = New System.Windows.Forms.Label()
        Me.va_datenpanel = New System.Windows.Forms.Panel()
        Me.btn_va_save = New System.Windows.Forms.Button()
        Me.btn_logodialog = New System.Windows.Forms.PictureBox()
        Me.va_demoimport = New System.Windows.Forms.CheckBox()
        Me.va_datum = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.va_logo = New System.Windows.Forms.TextBox()
        Me.va_schiedsrichter = New System.Windows.Forms.TextBox()
        Me.va_tunierleiter = New System.Windows.Forms.TextBox()
        Me.va_veranstalter = New System.Windows.Forms.TextBox()
        Me.va_zusatz = New System.Windows.Forms.TextBox()
        Me.va_ort = New System.Windows.Forms.TextBox()
        Me.va_name = New System.Windows.Forms.TextBox()
        Me.fertigstellung_text = New System.Windows.Forms.TextBox()
        Me.fertigstellung_headline = New System.Windows.Forms.Label()
        Me.creator_panel = New System.Windows.Forms.Panel()
        Me.creator_info = New System.Windows.Forms.Label()
        Me.creator_progress = New System.Windows.Forms.ProgressBar()
        Me.btn_wizard_close = New System.Windows.Forms.Button()
        Me.tabstatus = New System.Windows.Forms.Label()
        Me.va_filedialog = New System.Windows.Forms.OpenFileDialog()
        Me.work_timer = New System.Windows.Forms.Timer(Me.components)
        Me.btn_wizard_end = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.success_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.success_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.success_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_dashboard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wizard_tabcontrol.SuspendLayout()
        Me.tab_welcome.SuspendLayout()
        Me.tab_db.SuspendLayout()
        Me.konfiguration_panel.SuspendLayout()
        Me.tab_end.SuspendLayout()
        Me.va_datenpanel.SuspendLayout()
        CType(Me.btn_logodialog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.creator_panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global._3D_Skillboard.My.Resources.Resources.menu_bg
        Me.Panel1.Controls.Add(Me.content_sql)
        Me.Panel1.Controls.Add(Me.settings_sql)
        Me.Panel1.Controls.Add(Me.success_3)
        Me.Panel1.Controls.Add(Me.success_1)
        Me.Panel1.Controls.Add(Me.success_2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.btn_dashboard)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 561)
        Me.Panel1.TabIndex = 0
        '
        'content_sql
        '
        Me.content_sql.Location = New System.Drawing.Point(12, 531)
        Me.content_sql.Multiline = True
        Me.content_sql.Name = "content_sql"
        Me.content_sql.Size = New System.Drawing.Size(100, 20)
        Me.content_sql.TabIndex = 13
        Me.content_sql.Text = resources.GetString("content_sql.Text")
        Me.content_sql.Visible = False
        '
        'settings_sql
        '
        Me.settings_sql.Location = New System.Drawing.Point(12, 505)
        Me.settings_sql.Multiline = True
        Me.settings_sql.Name = "settings_sql"
        Me.settings_sql.Size = New System.Drawing.Size(100, 20)
        Me.settings_sql.TabIndex = 12
        Me.settings_sql.Text = resources.GetString("settings_sql.Text")
        Me.settings_sql.Visible = False
        '
        'success_3
        '
        Me.success_3.BackColor = System.Drawing.Color.Transparent
        Me.success_3.Image = Global._3D_Skillboard.My.Resources.Resources.success
        Me.success_3.Location = New System.Drawing.Point(177, 154)
        Me.success_3.Name = "success_3"
        Me.success_3.Size = New System.Drawing.Size(16, 16)
        Me.success_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.success_3.TabIndex = 11
        Me.success_3.TabStop = False
        Me.success_3.Visible = False
        '
        'success_1
        '
        Me.success_1.BackColor = System.Drawing.Color.Transparent
        Me.success_1.Image = Global._3D_Skillboard.My.Resources.Resources.success
        Me.success_1.Location = New System.Drawing.Point(177, 82)
        Me.success_1.Name = "success_1"
        Me.success_1.Size = New System.Drawing.Size(16, 16)
        Me.success_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.success_1.TabIndex = 9
        Me.success_1.TabStop = False
        Me.success_1.Visible = False
        '
        'success_2
        '
        Me.success_2.BackColor = System.Drawing.Color.Transparent
        Me.success_2.Image = Global._3D_Skillboard.My.Resources.Resources.success
        Me.success_2.Location = New System.Drawing.Point(177, 118)
        Me.success_2.Name = "success_2"
        Me.success_2.Size = New System.Drawing.Size(16, 16)
        Me.success_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.success_2.TabIndex = 10
        Me.success_2.TabStop = False
        Me.success_2.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Agency FB", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(12, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Wizard abschließen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Agency FB", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(12, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Konfiguration"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Agency FB", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Willkommen"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Agency FB", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(77, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 25)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "3D Skillboard"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = Global._3D_Skillboard.My.Resources.Resources.fitasb1
        Me.PictureBox3.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 8
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox2.Image = Global._3D_Skillboard.My.Resources.Resources.menu_btn_off
        Me.PictureBox2.Location = New System.Drawing.Point(0, 147)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 30)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox1.Image = Global._3D_Skillboard.My.Resources.Resources.menu_btn_off
        Me.PictureBox1.Location = New System.Drawing.Point(0, 111)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'btn_dashboard
        '
        Me.btn_dashboard.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_dashboard.Image = Global._3D_Skillboard.My.Resources.Resources.menu_btn_off
        Me.btn_dashboard.Location = New System.Drawing.Point(0, 75)
        Me.btn_dashboard.Name = "btn_dashboard"
        Me.btn_dashboard.Size = New System.Drawing.Size(200, 30)
        Me.btn_dashboard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btn_dashboard.TabIndex = 3
        Me.btn_dashboard.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Willkommen!"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(6, 71)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(445, 127)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'btn_wizard_next
        '
        Me.btn_wizard_next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_wizard_next.Location = New System.Drawing.Point(589, 526)
        Me.btn_wizard_next.Name = "btn_wizard_next"
        Me.btn_wizard_next.Size = New System.Drawing.Size(75, 23)
        Me.btn_wizard_next.TabIndex = 3
        Me.btn_wizard_next.Text = "Weiter"
        Me.btn_wizard_next.UseVisualStyleBackColor = True
        '
        'btn_wizard_back
        '
        Me.btn_wizard_back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_wizard_back.Location = New System.Drawing.Point(508, 526)
        Me.btn_wizard_back.Name = "btn_wizard_back"
        Me.btn_wizard_back.Size = New System.Drawing.Size(75, 23)
        Me.btn_wizard_back.TabIndex = 4
        Me.btn_wizard_back.Text = "Zurück"
        Me.btn_wizard_back.UseVisualStyleBackColor = True
        Me.btn_wizard_back.Visible = False
        '
        'wizard_tabcontrol
        '
        Me.wizard_tabcontrol.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.wizard_tabcontrol.Controls.Add(Me.tab_welcome)
        Me.wizard_tabcontrol.Controls.Add(Me.tab_db)
        Me.wizard_tabcontrol.Controls.Add(Me.tab_end)
        Me.wizard_tabcontrol.Location = New System.Drawing.Point(206, -21)
        Me.wizard_tabcontrol.Name = "wizard_tabcontrol"
        Me.wizard_tabcontrol.SelectedIndex = 0
        Me.wizard_tabcontrol.Size = New System.Drawing.Size(465, 541)
        Me.wizard_tabcontrol.TabIndex = 5
        '
        'tab_welcome
        '
        Me.tab_welcome.BackColor = System.Drawing.SystemColors.Control
        Me.tab_welcome.Controls.Add(Me.TextBox1)
        Me.tab_welcome.Controls.Add(Me.Label1)
        Me.tab_welcome.Location = New System.Drawing.Point(4, 25)
        Me.tab_welcome.Name = "tab_welcome"
        Me.tab_welcome.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_welcome.Size = New System.Drawing.Size(457, 512)
        Me.tab_welcome.TabIndex = 0
        Me.tab_welcome.Text = "welcome"
        '
        'tab_db
        '
        Me.tab_db.Controls.Add(Me.error_message)
        Me.tab_db.Controls.Add(Me.konfiguration_panel)
        Me.tab_db.Controls.Add(Me.TextBox2)
        Me.tab_db.Controls.Add(Me.Label6)
        Me.tab_db.Location = New System.Drawing.Point(4, 25)
        Me.tab_db.Name = "tab_db"
        Me.tab_db.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_db.Size = New System.Drawing.Size(457, 512)
        Me.tab_db.TabIndex = 1
        Me.tab_db.Text = "t"
        Me.tab_db.UseVisualStyleBackColor = True
        '
        'error_message
        '
        Me.error_message.AutoSize = True
        Me.error_message.ForeColor = System.Drawing.Color.Red
        Me.error_message.Location = New System.Drawing.Point(100, 384)
        Me.error_message.Name = "error_message"
        Me.error_message.Size = New System.Drawing.Size(75, 13)
        Me.error_message.TabIndex = 6
        Me.error_message.Text = "Error Message"
        Me.error_message.Visible = False
        '
        'konfiguration_panel
        '
        Me.konfiguration_panel.BackColor = System.Drawing.Color.White
        Me.konfiguration_panel.Controls.Add(Me.btn_settingssave)
        Me.konfiguration_panel.Controls.Add(Me.lbl_adminpw)
        Me.konfiguration_panel.Controls.Add(Me.settings_adminpw)
        Me.konfiguration_panel.Controls.Add(Me.settings_debugmode)
        Me.konfiguration_panel.Controls.Add(Me.lbl_updatefileformat)
        Me.konfiguration_panel.Controls.Add(Me.settings_updatefileformat)
        Me.konfiguration_panel.Controls.Add(Me.lbl_updateurl)
        Me.konfiguration_panel.Controls.Add(Me.settings_updateurl)
        Me.konfiguration_panel.Controls.Add(Me.lbl_ping)
        Me.konfiguration_panel.Controls.Add(Me.settings_ping)
        Me.konfiguration_panel.Controls.Add(Me.lbl_profilename)
        Me.konfiguration_panel.Controls.Add(Me.settings_profilname)
        Me.konfiguration_panel.Controls.Add(Me.settings_autoupdate)
        Me.konfiguration_panel.Controls.Add(Me.settings_fullscreen)
        Me.konfiguration_panel.Location = New System.Drawing.Point(103, 143)
        Me.konfiguration_panel.Name = "konfiguration_panel"
        Me.konfiguration_panel.Size = New System.Drawing.Size(253, 238)
        Me.konfiguration_panel.TabIndex = 5
        '
        'btn_settingssave
        '
        Me.btn_settingssave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_settingssave.Location = New System.Drawing.Point(153, 207)
        Me.btn_settingssave.Name = "btn_settingssave"
        Me.btn_settingssave.Size = New System.Drawing.Size(83, 23)
        Me.btn_settingssave.TabIndex = 13
        Me.btn_settingssave.Text = "Übernehmen"
        Me.btn_settingssave.UseVisualStyleBackColor = True
        '
        'lbl_adminpw
        '
        Me.lbl_adminpw.AutoSize = True
        Me.lbl_adminpw.ForeColor = System.Drawing.Color.Black
        Me.lbl_adminpw.Location = New System.Drawing.Point(13, 183)
        Me.lbl_adminpw.Name = "lbl_adminpw"
        Me.lbl_adminpw.Size = New System.Drawing.Size(89, 13)
        Me.lbl_adminpw.TabIndex = 12
        Me.lbl_adminpw.Text = "Admin Passwort*:"
        '
        'settings_adminpw
        '
        Me.settings_adminpw.Location = New System.Drawing.Point(112, 180)
        Me.settings_adminpw.Name = "settings_adminpw"
        Me.settings_adminpw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.settings_adminpw.Size = New System.Drawing.Size(124, 20)
        Me.settings_adminpw.TabIndex = 11
        '
        'settings_debugmode
        '
        Me.settings_debugmode.AutoSize = True
        Me.settings_debugmode.Location = New System.Drawing.Point(16, 211)
        Me.settings_debugmode.Name = "settings_debugmode"
        Me.settings_debugmode.Size = New System.Drawing.Size(88, 17)
        Me.settings_debugmode.TabIndex = 10
        Me.settings_debugmode.Text = "Debug Mode"
        Me.settings_debugmode.UseVisualStyleBackColor = True
        '
        'lbl_updatefileformat
        '
        Me.lbl_updatefileformat.AutoSize = True
        Me.lbl_updatefileformat.Location = New System.Drawing.Point(13, 157)
        Me.lbl_updatefileformat.Name = "lbl_updatefileformat"
        Me.lbl_updatefileformat.Size = New System.Drawing.Size(93, 13)
        Me.lbl_updatefileformat.TabIndex = 9
        Me.lbl_updatefileformat.Text = "Update Fileformat:"
        '
        'settings_updatefileformat
        '
        Me.settings_updatefileformat.Location = New System.Drawing.Point(112, 154)
        Me.settings_updatefileformat.Name = "settings_updatefileformat"
        Me.settings_updatefileformat.Size = New System.Drawing.Size(124, 20)
        Me.settings_updatefileformat.TabIndex = 8
        Me.settings_updatefileformat.Text = ".exe"
        '
        'lbl_updateurl
        '
        Me.lbl_updateurl.AutoSize = True
        Me.lbl_updateurl.Location = New System.Drawing.Point(13, 112)
        Me.lbl_updateurl.Name = "lbl_updateurl"
        Me.lbl_updateurl.Size = New System.Drawing.Size(70, 13)
        Me.lbl_updateurl.TabIndex = 7
        Me.lbl_updateurl.Text = "Update URL:"
        '
        'settings_updateurl
        '
        Me.settings_updateurl.Location = New System.Drawing.Point(16, 128)
        Me.settings_updateurl.Name = "settings_updateurl"
        Me.settings_updateurl.Size = New System.Drawing.Size(220, 20)
        Me.settings_updateurl.TabIndex = 6
        Me.settings_updateurl.Text = "http://www.updatehost.example/3dskillboard/updates/"
        '
        'lbl_ping
        '
        Me.lbl_ping.AutoSize = True
        Me.lbl_ping.Location = New System.Drawing.Point(13, 86)
        Me.lbl_ping.Name = "lbl_ping"
        Me.lbl_ping.Size = New System.Drawing.Size(31, 13)
        Me.lbl_ping.TabIndex = 5
        Me.lbl_ping.Text = "Ping:"
        '
        'settings_ping
        '
        Me.settings_ping.Location = New System.Drawing.Point(112, 83)
        Me.settings_ping.Name = "settings_ping"
        Me.settings_ping.Size = New System.Drawing.Size(124, 20)
        Me.settings_ping.TabIndex = 4
        Me.settings_ping.Text = "150"
        '
        'lbl_profilename
        '
        Me.lbl_profilename.AutoSize = True
        Me.lbl_profilename.Location = New System.Drawing.Point(13, 14)
        Me.lbl_profilename.Name = "lbl_profilename"
        Me.lbl_profilename.Size = New System.Drawing.Size(59, 13)
        Me.lbl_profilename.TabIndex = 3
        Me.lbl_profilename.Text = "Profilname:"
        '
        'settings_profilname
        '
        Me.settings_profilname.Location = New System.Drawing.Point(112, 11)
        Me.settings_profilname.Name = "settings_profilname"
        Me.settings_profilname.Size = New System.Drawing.Size(124, 20)
        Me.settings_profilname.TabIndex = 2
        Me.settings_profilname.Text = "Profil1"
        '
        'settings_autoupdate
        '
        Me.settings_autoupdate.AutoSize = True
        Me.settings_autoupdate.Checked = True
        Me.settings_autoupdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.settings_autoupdate.Location = New System.Drawing.Point(15, 60)
        Me.settings_autoupdate.Name = "settings_autoupdate"
        Me.settings_autoupdate.Size = New System.Drawing.Size(133, 17)
        Me.settings_autoupdate.TabIndex = 1
        Me.settings_autoupdate.Text = "Automatische Updates"
        Me.settings_autoupdate.UseVisualStyleBackColor = True
        '
        'settings_fullscreen
        '
        Me.settings_fullscreen.AutoSize = True
        Me.settings_fullscreen.Checked = True
        Me.settings_fullscreen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.settings_fullscreen.Location = New System.Drawing.Point(16, 37)
        Me.settings_fullscreen.Name = "settings_fullscreen"
        Me.settings_fullscreen.Size = New System.Drawing.Size(116, 17)
        Me.settings_fullscreen.TabIndex = 0
        Me.settings_fullscreen.Text = "Fullscreen (Vollbild)"
        Me.settings_fullscreen.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(6, 71)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(445, 42)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Text = "In diesem Schritt werden die Notwendigen Datenbanken, Inhalte und Einstellungen ko" &
    "nfiguriert und erstellt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dies ist für die verwend" &
    "ung der Applikation notwendig und kann nicht übersprungen werden."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 29)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Konfiguration"
        '
        'tab_end
        '
        Me.tab_end.Controls.Add(Me.va_error)
        Me.tab_end.Controls.Add(Me.va_datenpanel)
        Me.tab_end.Controls.Add(Me.fertigstellung_text)
        Me.tab_end.Controls.Add(Me.fertigstellung_headline)
        Me.tab_end.Controls.Add(Me.creator_panel)
        Me.tab_end.Location = New System.Drawing.Point(4, 25)
        Me.tab_end.Name = "tab_end"
        Me.tab_end.Size = New System.Drawing.Size(457, 512)
        Me.tab_end.TabIndex = 2
        Me.tab_end.Text = "end"
        Me.tab_end.UseVisualStyleBackColor = True
        '
        'va_error
        '
        Me.va_error.AutoSize = True
        Me.va_error.ForeColor = System.Drawing.Color.Red
        Me.va_error.Location = New System.Drawing.Point(79, 425)
        Me.va_error.Name = "va_error"
        Me.va_error.Size = New System.Drawing.Size(221, 13)
        Me.va_error.TabIndex = 8
        Me.va_error.Text = "Es wurden nicht alle Pflichtfelder(*) ausgefüllt."
        Me.va_error.Visible = False
        '
        'va_datenpanel
        '
        Me.va_datenpanel.BackColor = System.Drawing.Color.White
        Me.va_datenpanel.Controls.Add(Me.btn_va_save)
        Me.va_datenpanel.Controls.Add(Me.btn_logodialog)
        Me.va_datenpanel.Controls.Add(Me.va_demoimport)
        Me.va_datenpanel.Controls.Add(Me.va_datum)
        Me.va_datenpanel.Controls.Add(Me.Label15)
        Me.va_datenpanel.Controls.Add(Me.Label14)
        Me.va_datenpanel.Controls.Add(Me.Label13)
        Me.va_datenpanel.Controls.Add(Me.Label12)
        Me.va_datenpanel.Controls.Add(Me.Label11)
        Me.va_datenpanel.Controls.Add(Me.Label10)
        Me.va_datenpanel.Controls.Add(Me.Label9)
        Me.va_datenpanel.Controls.Add(Me.Label8)
        Me.va_datenpanel.Controls.Add(Me.va_logo)
        Me.va_datenpanel.Controls.Add(Me.va_schiedsrichter)
        Me.va_datenpanel.Controls.Add(Me.va_tunierleiter)
        Me.va_datenpanel.Controls.Add(Me.va_veranstalter)
        Me.va_datenpanel.Controls.Add(Me.va_zusatz)
        Me.va_datenpanel.Controls.Add(Me.va_ort)
        Me.va_datenpanel.Controls.Add(Me.va_name)
        Me.va_datenpanel.Location = New System.Drawing.Point(82, 150)
        Me.va_datenpanel.Name = "va_datenpanel"
        Me.va_datenpanel.Size = New System.Drawing.Size(291, 272)
        Me.va_datenpanel.TabIndex = 7
        '
        'btn_va_save
        '
        Me.btn_va_save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_va_save.Location = New System.Drawing.Point(195, 241)
        Me.btn_va_save.Name = "btn_va_save"
        Me.btn_va_save.Size = New System.Drawing.Size(86, 23)
        Me.btn_va_save.TabIndex = 19
        Me.btn_va_save.Text = "Übernehmen"
        Me.btn_va_save.UseVisualStyleBackColor = True
        '
        'btn_logodialog
        '
        Me.btn_logodialog.BackColor = System.Drawing.Color.Transparent
        Me.btn_logodialog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btn_logodialog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_logodialog.Image = Global._3D_Skillboard.My.Resources.Resources.openfile
        Me.btn_logodialog.Location = New System.Drawing.Point(261, 192)
        Me.btn_logodialog.Name = "btn_logodialog"
        Me.btn_logodialog.Size = New System.Drawing.Size(20, 20)
        Me.btn_logodialog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btn_logodialog.TabIndex = 18
        Me.btn_logodialog.TabStop = False
        '
        'va_demoimport
        '
        Me.va_demoimport.AutoSize = True
        Me.va_demoimport.Checked = True
        Me.va_demoimport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.va_demoimport.Location = New System.Drawing.Point(86, 218)
        Me.va_demoimport.Name = "va_demoimport"
        Me.va_demoimport.Size = New System.Drawing.Size(203, 17)
        Me.va_demoimport.TabIndex = 17
        Me.va_demoimport.Text = "Demo Inhalte Importieren (Empfohlen)"
        Me.va_demoimport.UseVisualStyleBackColor = True
        Me.va_demoimport.Visible = False
        '
        'va_datum
        '
        Me.va_datum.Location = New System.Drawing.Point(86, 62)
        Me.va_datum.Name = "va_datum"
        Me.va_datum.Size = New System.Drawing.Size(195, 20)
        Me.va_datum.TabIndex = 16
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 195)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Logo:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 169)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Schiedsrichter*:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 143)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Tunierleiter*:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 117)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Veranstalter*:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Zusatz:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Datum*:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Austragungsort*:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Tuniername*:"
        '
        'va_logo
        '
        Me.va_logo.Location = New System.Drawing.Point(43, 192)
        Me.va_logo.Name = "va_logo"
        Me.va_logo.Size = New System.Drawing.Size(216, 20)
        Me.va_logo.TabIndex = 7
        '
        'va_schiedsrichter
        '
        Me.va_schiedsrichter.Location = New System.Drawing.Point(110, 166)
        Me.va_schiedsrichter.Name = "va_schiedsrichter"
        Me.va_schiedsrichter.Size = New System.Drawing.Size(171, 20)
        Me.va_schiedsrichter.TabIndex = 6
        '
        'va_tunierleiter
        '
        Me.va_tunierleiter.Location = New System.Drawing.Point(110, 140)
        Me.va_tunierleiter.Name = "va_tunierleiter"
        Me.va_tunierleiter.Size = New System.Drawing.Size(171, 20)
        Me.va_tunierleiter.TabIndex = 5
        '
        'va_veranstalter
        '
        Me.va_veranstalter.Location = New System.Drawing.Point(110, 114)
        Me.va_veranstalter.Name = "va_veranstalter"
        Me.va_veranstalter.Size = New System.Drawing.Size(171, 20)
        Me.va_veranstalter.TabIndex = 4
        '
        'va_zusatz
        '
        Me.va_zusatz.Location = New System.Drawing.Point(86, 88)
        Me.va_zusatz.Name = "va_zusatz"
        Me.va_zusatz.Size = New System.Drawing.Size(195, 20)
        Me.va_zusatz.TabIndex = 3
        '
        'va_ort
        '
        Me.va_ort.Location = New System.Drawing.Point(110, 36)
        Me.va_ort.Name = "va_ort"
        Me.va_ort.Size = New System.Drawing.Size(171, 20)
        Me.va_ort.TabIndex = 1
        '
        'va_name
        '
        Me.va_name.Location = New System.Drawing.Point(110, 10)
        Me.va_name.Name = "va_name"
        Me.va_name.Size = New System.Drawing.Size(171, 20)
        Me.va_name.TabIndex = 0
        '
        'fertigstellung_text
        '
        Me.fertigstellung_text.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fertigstellung_text.Enabled = False
        Me.fertigstellung_text.Location = New System.Drawing.Point(6, 71)
        Me.fertigstellung_text.Multiline = True
        Me.fertigstellung_text.Name = "fertigstellung_text"
        Me.fertigstellung_text.ReadOnly = True
        Me.fertigstellung_text.Size = New System.Drawing.Size(445, 66)
        Me.fertigstellung_text.TabIndex = 6
        Me.fertigstellung_text.Text = resources.GetString("fertigstellung_text.Text")
        '
        'fertigstellung_headline
        '
        Me.fertigstellung_headline.AutoSize = True
        Me.fertigstellung_headline.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fertigstellung_headline.Location = New System.Drawing.Point(1, 18)
        Me.fertigstellung_headline.Name = "fertigstellung_headline"
        Me.fertigstellung_headline.Size = New System.Drawing.Size(174, 29)
        Me.fertigstellung_headline.TabIndex = 5
        Me.fertigstellung_headline.Text = "Fertigstellung"
        '
        'creator_panel
        '
        Me.creator_panel.BackColor = System.Drawing.Color.White
        Me.creator_panel.Controls.Add(Me.creator_info)
        Me.creator_panel.Controls.Add(Me.creator_progress)
        Me.creator_panel.Location = New System.Drawing.Point(3, 171)
        Me.creator_panel.Name = "creator_panel"
        Me.creator_panel.Size = New System.Drawing.Size(445, 41)
        Me.creator_panel.TabIndex = 9
        Me.creator_panel.Visible = False
        '
        'creator_info
        '
        Me.creator_info.AutoSize = True
        Me.creator_info.Location = New System.Drawing.Point(3, 5)
        Me.creator_info.Name = "creator_info"
        Me.creator_info.Size = New System.Drawing.Size(258, 13)
        Me.creator_info.TabIndex = 1
        Me.creator_info.Text = "Programm wird für die erste verwendung vorbereitet..."
        '
        'creator_progress
        '
        Me.creator_progress.Location = New System.Drawing.Point(6, 21)
        Me.creator_progress.Name = "creator_progress"
        Me.creator_progress.Size = New System.Drawing.Size(433, 12)
        Me.creator_progress.Step = 1
        Me.creator_progress.TabIndex = 0
        '
        'btn_wizard_close
        '
        Me.btn_wizard_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_wizard_close.Location = New System.Drawing.Point(206, 526)
        Me.btn_wizard_close.Name = "btn_wizard_close"
        Me.btn_wizard_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_wizard_close.TabIndex = 6
        Me.btn_wizard_close.Text = "Beenden"
        Me.btn_wizard_close.UseVisualStyleBackColor = True
        '
        'tabstatus
        '
        Me.tabstatus.AutoSize = True
        Me.tabstatus.Location = New System.Drawing.Point(463, 531)
        Me.tabstatus.Name = "tabstatus"
        Me.tabstatus.Size = New System.Drawing.Size(13, 13)
        Me.tabstatus.TabIndex = 7
        Me.tabstatus.Text = "0"
        Me.tabstatus.Visible = False
        '
        'va_filedialog
        '
        Me.va_filedialog.FileName = "logo.JPG"
        '
        'work_timer
        '
        '
        'btn_wizard_end
        '
        Me.btn_wizard_end.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_wizard_end.Location = New System.Drawing.Point(589, 526)
        Me.btn_wizard_end.Name = "btn_wizard_end"
        Me.btn_wizard_end.Size = New System.Drawing.Size(75, 23)
        Me.btn_wizard_end.TabIndex = 8
        Me.btn_wizard_end.Text = "Abschließen"
        Me.btn_wizard_end.UseVisualStyleBackColor = True
        Me.btn_wizard_end.Visible = False
        '
        'wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 561)
        Me.Controls.Add(Me.tabstatus)
        Me.Controls.Add(Me.btn_wizard_close)
        Me.Controls.Add(Me.wizard_tabcontrol)
        Me.Controls.Add(Me.btn_wizard_back)
        Me.Controls.Add(Me.btn_wizard_next)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn_wizard_end)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "3D Skillboard - Welcome Wizard"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.success_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.success_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.success_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_dashboard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wizard_tabcontrol.ResumeLayout(False)
        Me.tab_welcome.ResumeLayout(False)
        Me.tab_welcome.PerformLayout()
        Me.tab_db.ResumeLayout(False)
        Me.tab_db.PerformLayout()
        Me.konfiguration_panel.ResumeLayout(False)
        Me.konfiguration_panel.PerformLayout()
        Me.tab_end.ResumeLayout(False)
        Me.tab_end.PerformLayout()
        Me.va_datenpanel.ResumeLayout(False)
        Me.va_datenpanel.PerformLayout()
        CType(Me.btn_logodialog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.creator_panel.ResumeLayout(False)
        Me.creator_panel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents btn_wizard_next As Button
    Friend WithEvents btn_wizard_back As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btn_dashboard As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents wizard_tabcontrol As TabControl
    Friend WithEvents tab_welcome As TabPage
    Friend WithEvents tab_db As TabPage
    Friend WithEvents btn_wizard_close As Button
    Friend WithEvents tab_end As TabPage
    Friend WithEvents tabstatus As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents konfiguration_panel As Panel
    Friend WithEvents lbl_adminpw As Label
    Friend WithEvents settings_adminpw As TextBox
    Friend WithEvents settings_debugmode As CheckBox
    Friend WithEvents lbl_updatefileformat As Label
    Friend WithEvents settings_updatefileformat As TextBox
    Friend WithEvents lbl_updateurl As Label
    Friend WithEvents settings_updateurl As TextBox
    Friend WithEvents lbl_ping As Label
    Friend WithEvents settings_ping As TextBox
    Friend WithEvents lbl_profilename As Label
    Friend WithEvents settings_profilname As TextBox
    Friend WithEvents settings_autoupdate As CheckBox
    Friend WithEvents settings_fullscreen As CheckBox
    Friend WithEvents success_1 As PictureBox
    Friend WithEvents success_3 As PictureBox
    Friend WithEvents success_2 As PictureBox
    Friend WithEvents btn_settingssave As Button
    Friend WithEvents error_message As Label
    Friend WithEvents fertigstellung_text As TextBox
    Friend WithEvents fertigstellung_headline As Label
    Friend WithEvents va_datenpanel As Panel
    Friend WithEvents va_logo As TextBox
    Friend WithEvents va_schiedsrichter As TextBox
    Friend WithEvents va_tunierleiter As TextBox
    Friend WithEvents va_veranstalter As TextBox
    Friend WithEvents va_zusatz As TextBox
    Friend WithEvents va_ort As TextBox
    Friend WithEvents va_name As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents va_filedialog As OpenFileDialog
    Friend WithEvents va_datum As DateTimePicker
    Friend WithEvents btn_logodialog As PictureBox
    Friend WithEvents va_demoimport As CheckBox
    Friend WithEvents btn_va_save As Button
    Friend WithEvents va_error As Label
    Friend WithEvents creator_panel As Panel
    Friend WithEvents creator_info As Label
    Friend WithEvents creator_progress As ProgressBar
    Friend WithEvents content_sql As TextBox
    Friend WithEvents settings_sql As TextBox
    Friend WithEvents work_timer As Timer
    Friend WithEvents btn_wizard_end As Button
End Class
