<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class A
    Inherits Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New MenuStrip()
        Me.FileToolStripMenuItem = New ToolStripMenuItem()
        Me.NewToolStripMenuItem = New ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New ToolStripMenuItem()
        Me.ReadToolStripMenuItem = New ToolStripMenuItem()
        Me.WriteToolStripMenuItem = New ToolStripMenuItem()
        Me.DGV = New DataGridView()
        Me.Column0 = New DataGridViewTextBoxColumn()
        Me.Column1 = New DataGridViewTextBoxColumn()
        Me.CTCDCS = New DataGridViewComboBoxColumn()
        Me.Column3 = New DataGridViewTextBoxColumn()
        Me.Column4 = New DataGridViewTextBoxColumn()
        Me.Column5 = New DataGridViewComboBoxColumn()
        Me.Column6 = New DataGridViewComboBoxColumn()
        Me.Column7 = New DataGridViewComboBoxColumn()
        Me.Column8 = New DataGridViewComboBoxColumn()
        Me.Column9 = New DataGridViewComboBoxColumn()
        Me.Column10 = New DataGridViewComboBoxColumn()
        Me.Column11 = New DataGridViewComboBoxColumn()
        Me.Column12 = New DataGridViewTextBoxColumn()
        Me.FMDGV = New DataGridView()
        Me.FMColumn0 = New DataGridViewTextBoxColumn()
        Me.FMColumn1 = New DataGridViewTextBoxColumn()
        Me.Label1 = New Label()
        Me.ComboBox1 = New ComboBox()
        Me.Label2 = New Label()
        Me.ComboBox2 = New ComboBox()
        Me.Label3 = New Label()
        Me.ComboBox3 = New ComboBox()
        Me.Label4 = New Label()
        Me.ComboBox4 = New ComboBox()
        Me.Label5 = New Label()
        Me.ComboBox5 = New ComboBox()
        Me.Label6 = New Label()
        Me.ComboBox15 = New ComboBox()
        Me.Label7 = New Label()
        Me.ComboBox6 = New ComboBox()
        Me.Label8 = New Label()
        Me.ComboBox7 = New ComboBox()
        Me.Label9 = New Label()
        Me.ComboBox8 = New ComboBox()
        Me.Label10 = New Label()
        Me.ComboBox13 = New ComboBox()
        Me.Label11 = New Label()
        Me.ComboBox26 = New ComboBox()
        Me.Label12 = New Label()
        Me.ComboBox14 = New ComboBox()
        Me.Label13 = New Label()
        Me.ComboBox10 = New ComboBox()
        Me.Label14 = New Label()
        Me.ComboBox12 = New ComboBox()
        Me.Label15 = New Label()
        Me.ComboBox9 = New ComboBox()
        Me.Label16 = New Label()
        Me.ComboBox11 = New ComboBox()
        Me.Label17 = New Label()
        Me.TextBox7 = New TextBox()
        Me.Label18 = New Label()
        Me.TextBox3 = New TextBox()
        Me.Label19 = New Label()
        Me.TextBox4 = New TextBox()
        Me.Label20 = New Label()
        Me.TextBox1 = New TextBox()
        Me.Label21 = New Label()
        Me.TextBox2 = New TextBox()
        Me.CheckBox1 = New CheckBox()
        Me.CheckBox2 = New CheckBox()
        Me.CheckBox3 = New CheckBox()
        Me.CheckBox4 = New CheckBox()
        Me.CheckBox6 = New CheckBox()
        Me.CheckBox7 = New CheckBox()
        Me.CheckBox8 = New CheckBox()
        Me.GroupBox2 = New GroupBox()
        Me.Label22 = New Label()
        Me.TextBox5 = New TextBox()
        Me.Label23 = New Label()
        Me.TextBox6 = New TextBox()
        Me.Label24 = New Label()
        Me.ComboBox17 = New ComboBox()
        Me.Label25 = New Label()
        Me.ComboBox18 = New ComboBox()
        Me.Label26 = New Label()
        Me.ComboBox19 = New ComboBox()
        Me.Label27 = New Label()
        Me.ComboBox20 = New ComboBox()
        Me.Label28 = New Label()
        Me.ComboBox21 = New ComboBox()
        Me.Label29 = New Label()
        Me.ComboBox22 = New ComboBox()
        Me.Label30 = New Label()
        Me.ComboBox23 = New ComboBox()
        Me.Label31 = New Label()
        Me.ComboBox24 = New ComboBox()
        Me.Label32 = New Label()
        Me.ComboBox25 = New ComboBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FMDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.ReadToolStripMenuItem, Me.WriteToolStripMenuItem})
        Me.MenuStrip1.Location = New Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New Size(1004, 24)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "&Save..."
        '
        'ReadToolStripMenuItem
        '
        Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
        Me.ReadToolStripMenuItem.Text = "&Read"
        '
        'WriteToolStripMenuItem
        '
        Me.WriteToolStripMenuItem.Name = "WriteToolStripMenuItem"
        Me.WriteToolStripMenuItem.Text = "&Write"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New DataGridViewColumn() {Me.Column0, Me.Column1, Me.CTCDCS, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12})
        Me.DGV.Location = New Point(12, 30)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 20
        Me.DGV.Size = New Size(800, 370)
        '
        'Column0
        '
        Me.Column0.HeaderText = "CH"
        Me.Column0.Name = "Column0"
        Me.Column0.Width = 40
        Me.Column0.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "RX MHz"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 70
        '
        'CTCDCS
        '
        Me.CTCDCS.HeaderText = "RX tone"
        Me.CTCDCS.Name = "CTCDCS"
        Me.CTCDCS.Width = 70
        '
        'Column3
        '
        Me.Column3.HeaderText = "TX MHz"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 70
        '
        'Column4
        '
        Me.Column4.HeaderText = "TX tone"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "Power"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 50
        '
        'Column6
        '
        Me.Column6.HeaderText = "Scan add"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "Bandwidth"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 65
        '
        'Column8
        '
        Me.Column8.HeaderText = "BCL"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 45
        '
        'Column9
        '
        Me.Column9.HeaderText = "DTMF"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 50
        '
        'Column10
        '
        Me.Column10.HeaderText = "Scramble"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "Talkaround"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 70
        '
        'Column12
        '
        Me.Column12.HeaderText = "Name"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 70
        Me.Column12.MaxInputLength = 8
        '
        'FMDGV
        '
        Me.FMDGV.AllowUserToAddRows = False
        Me.FMDGV.AllowUserToDeleteRows = False
        Me.FMDGV.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FMDGV.Columns.AddRange(New DataGridViewColumn() {Me.FMColumn0, Me.FMColumn1})
        Me.FMDGV.Location = New Point(818, 30)
        Me.FMDGV.Name = "FMDGV"
        Me.FMDGV.RowHeadersVisible = False
        Me.FMDGV.RowTemplate.Height = 20
        Me.FMDGV.Size = New Size(160, 370)
        '
        'FMColumn0
        '
        Me.FMColumn0.HeaderText = "FM"
        Me.FMColumn0.Name = "FMColumn0"
        Me.FMColumn0.Width = 40
        Me.FMColumn0.ReadOnly = True
        '
        'FMColumn1
        '
        Me.FMColumn1.HeaderText = "MHz"
        Me.FMColumn1.Name = "FMColumn1"
        Me.FMColumn1.Width = 80
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(12, 413)
        Me.Label1.Text = "Band (MHz)"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"136-174", "400-480"})
        Me.ComboBox1.Location = New Point(92, 410)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New Size(80, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New Point(177, 413)
        Me.Label2.Text = "Squelch"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New Point(257, 410)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New Size(80, 20)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(342, 413)
        Me.Label3.Text = "TOT (s)"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New Point(422, 410)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New Size(80, 20)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(507, 413)
        Me.Label4.Text = "VOX level"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New Point(587, 410)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New Size(80, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Point(672, 413)
        Me.Label5.Text = "VOX delay (ms)"
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox5.Location = New Point(752, 410)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New Size(80, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(837, 413)
        Me.Label6.Text = "TX power (W)"
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox15.Location = New Point(917, 410)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New Size(80, 20)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(12, 440)
        Me.Label7.Text = "BCL"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox6.Location = New Point(92, 437)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New Size(80, 20)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New Point(177, 440)
        Me.Label8.Text = "Power level"
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox7.Location = New Point(257, 437)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New Size(80, 20)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New Point(342, 440)
        Me.Label9.Text = "Voice"
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox8.Location = New Point(422, 437)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New Size(80, 20)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New Point(507, 440)
        Me.Label10.Text = "VOX"
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox13.Location = New Point(587, 437)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New Size(80, 20)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New Point(672, 440)
        Me.Label11.Text = "Roger beep"
        '
        'ComboBox26
        '
        Me.ComboBox26.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox26.Location = New Point(752, 437)
        Me.ComboBox26.Name = "ComboBox26"
        Me.ComboBox26.Size = New Size(80, 20)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New Point(837, 440)
        Me.Label12.Text = "Channels"
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox14.Location = New Point(917, 437)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New Size(80, 20)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New Point(12, 467)
        Me.Label13.Text = "Key 1 short"
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox10.Location = New Point(92, 464)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New Size(80, 20)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New Point(177, 467)
        Me.Label14.Text = "Key 1 long"
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox12.Location = New Point(257, 464)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New Size(80, 20)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Point(342, 467)
        Me.Label15.Text = "Key 2 short"
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox9.Location = New Point(422, 464)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New Size(80, 20)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New Point(507, 467)
        Me.Label16.Text = "Key 2 long"
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox11.Location = New Point(587, 464)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New Size(80, 20)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New Point(672, 467)
        Me.Label17.Text = "FM (MHz)"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Point(752, 464)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Size(80, 20)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New Point(837, 467)
        Me.Label18.Text = "ANI code"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Point(917, 464)
        Me.TextBox3.MaxLength = 6
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Size(80, 20)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New Point(12, 494)
        Me.Label19.Text = "DTMF code"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Point(92, 491)
        Me.TextBox4.MaxLength = 16
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Size(80, 20)
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Point(177, 494)
        Me.Label20.Text = "Password"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Point(257, 491)
        Me.TextBox1.MaxLength = 6
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Size(80, 20)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New Point(342, 494)
        Me.Label21.Text = "New password"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Point(422, 491)
        Me.TextBox2.MaxLength = 6
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Size(80, 20)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New Point(6, 21)
        Me.Label22.Text = "RX (MHz)"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Point(86, 18)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Size(80, 20)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New Point(171, 21)
        Me.Label23.Text = "TX (MHz)"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Point(251, 18)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Size(80, 20)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New Point(336, 21)
        Me.Label24.Text = "RX tone"
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox17.Location = New Point(416, 18)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New Size(80, 20)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New Point(501, 21)
        Me.Label25.Text = "TX tone"
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox18.Location = New Point(581, 18)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New Size(80, 20)
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New Point(666, 21)
        Me.Label26.Text = "Power"
        '
        'ComboBox19
        '
        Me.ComboBox19.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox19.Location = New Point(746, 18)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New Size(80, 20)
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New Point(831, 21)
        Me.Label27.Text = "Scan add"
        '
        'ComboBox20
        '
        Me.ComboBox20.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox20.Location = New Point(911, 18)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New Size(80, 20)
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New Point(6, 48)
        Me.Label28.Text = "Bandwidth"
        '
        'ComboBox21
        '
        Me.ComboBox21.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox21.Location = New Point(86, 45)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New Size(80, 20)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New Point(171, 48)
        Me.Label29.Text = "DTMF"
        '
        'ComboBox22
        '
        Me.ComboBox22.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox22.Location = New Point(251, 45)
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.Size = New Size(80, 20)
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New Point(336, 48)
        Me.Label30.Text = "Scramble"
        '
        'ComboBox23
        '
        Me.ComboBox23.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox23.Location = New Point(416, 45)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New Size(80, 20)
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New Point(501, 48)
        Me.Label31.Text = "Step"
        '
        'ComboBox24
        '
        Me.ComboBox24.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox24.Location = New Point(581, 45)
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.Size = New Size(80, 20)
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New Point(666, 48)
        Me.Label32.Text = "Talkaround"
        '
        'ComboBox25
        '
        Me.ComboBox25.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox25.Location = New Point(746, 45)
        Me.ComboBox25.Name = "ComboBox25"
        Me.ComboBox25.Size = New Size(80, 20)
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New Point(12, 518)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Beep"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New Point(152, 518)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Voice prompt"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New Point(292, 518)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "Battery save"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New Point(432, 518)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "Key lock"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New Point(572, 518)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "Scan"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New Point(712, 518)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "Auto lock"
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New Point(852, 518)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Text = "FM radio"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.ComboBox17)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.ComboBox18)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.ComboBox19)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.ComboBox20)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.ComboBox21)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.ComboBox22)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.ComboBox23)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.ComboBox24)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.ComboBox25)
        Me.GroupBox2.Location = New Point(6, 545)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New Size(994, 78)
        Me.GroupBox2.Text = "VFO (single channel)"
        '
        'SerialPort1
        '
        Me.SerialPort1.PortName = "COM1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "*.dat|*.dat"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "*.dat|*.dat"
        '
        'A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1004, 630)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.FMDGV)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox15)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboBox26)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ComboBox14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ComboBox12)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ComboBox11)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.GroupBox2)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "A"
        Me.Text = "Analog1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FMDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WriteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DGV As DataGridView
    Friend WithEvents Column0 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents CTCDCS As DataGridViewComboBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewComboBoxColumn
    Friend WithEvents Column6 As DataGridViewComboBoxColumn
    Friend WithEvents Column7 As DataGridViewComboBoxColumn
    Friend WithEvents Column8 As DataGridViewComboBoxColumn
    Friend WithEvents Column9 As DataGridViewComboBoxColumn
    Friend WithEvents Column10 As DataGridViewComboBoxColumn
    Friend WithEvents Column11 As DataGridViewComboBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents FMDGV As DataGridView
    Friend WithEvents FMColumn0 As DataGridViewTextBoxColumn
    Friend WithEvents FMColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ComboBox26 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ComboBox12 As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents ComboBox17 As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents ComboBox18 As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents ComboBox19 As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents ComboBox20 As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents ComboBox21 As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents ComboBox22 As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents ComboBox23 As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents ComboBox24 As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents ComboBox25 As ComboBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
End Class
