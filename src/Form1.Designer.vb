<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                'Mono's NotifyIcon(IContainer) does not add the icon to components; left to its finalizer, it hangs the exit
                NotifyIcon1.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZobrazitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZrušitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VypnoutNyníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OdhlásitNyníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UzamknoutNyníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartovatNyníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.VypnoutZa5MinutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VypnoutZa15MinutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VypnoutZa30MinutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VypnoutZa45MinutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VypnoutZa1HodinuToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VypnoutZa2HodinyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OAutoroviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NastaveníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KonecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.datum = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.urcitycas = New System.Windows.Forms.Timer(Me.components)
        Me.zaurcitycas = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(416, 72)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 56)
        Me.Button1.TabIndex = 19
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(416, 15)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 56)
        Me.Button3.TabIndex = 18
        Me.Button3.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Automatické Vypnutí PC"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZobrazitToolStripMenuItem, Me.ZrušitToolStripMenuItem, Me.ToolStripMenuItem1, Me.OAutoroviToolStripMenuItem, Me.NastaveníToolStripMenuItem, Me.KonecToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 136)
        '
        'ZobrazitToolStripMenuItem
        '
        Me.ZobrazitToolStripMenuItem.Name = "ZobrazitToolStripMenuItem"
        Me.ZobrazitToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ZobrazitToolStripMenuItem.Text = "Skrýt"
        '
        'ZrušitToolStripMenuItem
        '
        Me.ZrušitToolStripMenuItem.Enabled = False
        Me.ZrušitToolStripMenuItem.Name = "ZrušitToolStripMenuItem"
        Me.ZrušitToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ZrušitToolStripMenuItem.Text = "Zrušit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VypnoutNyníToolStripMenuItem, Me.OdhlásitNyníToolStripMenuItem, Me.UzamknoutNyníToolStripMenuItem, Me.RestartovatNyníToolStripMenuItem, Me.ToolStripSeparator1, Me.VypnoutZa5MinutToolStripMenuItem1, Me.VypnoutZa15MinutToolStripMenuItem1, Me.VypnoutZa30MinutToolStripMenuItem1, Me.VypnoutZa45MinutToolStripMenuItem1, Me.VypnoutZa1HodinuToolStripMenuItem1, Me.VypnoutZa2HodinyToolStripMenuItem1})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem1.Text = "Rychlé akce"
        '
        'VypnoutNyníToolStripMenuItem
        '
        Me.VypnoutNyníToolStripMenuItem.Name = "VypnoutNyníToolStripMenuItem"
        Me.VypnoutNyníToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.VypnoutNyníToolStripMenuItem.Text = "Vypnout nyní"
        '
        'OdhlásitNyníToolStripMenuItem
        '
        Me.OdhlásitNyníToolStripMenuItem.Name = "OdhlásitNyníToolStripMenuItem"
        Me.OdhlásitNyníToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OdhlásitNyníToolStripMenuItem.Text = "Odhlásit nyní"
        '
        'UzamknoutNyníToolStripMenuItem
        '
        Me.UzamknoutNyníToolStripMenuItem.Name = "UzamknoutNyníToolStripMenuItem"
        Me.UzamknoutNyníToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.UzamknoutNyníToolStripMenuItem.Text = "Uzamknout nyní"
        '
        'RestartovatNyníToolStripMenuItem
        '
        Me.RestartovatNyníToolStripMenuItem.Name = "RestartovatNyníToolStripMenuItem"
        Me.RestartovatNyníToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.RestartovatNyníToolStripMenuItem.Text = "Restartovat nyní"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'VypnoutZa5MinutToolStripMenuItem1
        '
        Me.VypnoutZa5MinutToolStripMenuItem1.Name = "VypnoutZa5MinutToolStripMenuItem1"
        Me.VypnoutZa5MinutToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.VypnoutZa5MinutToolStripMenuItem1.Text = "Vypnout za 5 minut"
        '
        'VypnoutZa15MinutToolStripMenuItem1
        '
        Me.VypnoutZa15MinutToolStripMenuItem1.Name = "VypnoutZa15MinutToolStripMenuItem1"
        Me.VypnoutZa15MinutToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.VypnoutZa15MinutToolStripMenuItem1.Text = "Vypnout za 15 minut"
        '
        'VypnoutZa30MinutToolStripMenuItem1
        '
        Me.VypnoutZa30MinutToolStripMenuItem1.Name = "VypnoutZa30MinutToolStripMenuItem1"
        Me.VypnoutZa30MinutToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.VypnoutZa30MinutToolStripMenuItem1.Text = "Vypnout za 30 minut"
        '
        'VypnoutZa45MinutToolStripMenuItem1
        '
        Me.VypnoutZa45MinutToolStripMenuItem1.Name = "VypnoutZa45MinutToolStripMenuItem1"
        Me.VypnoutZa45MinutToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.VypnoutZa45MinutToolStripMenuItem1.Text = "Vypnout za 45 minut"
        '
        'VypnoutZa1HodinuToolStripMenuItem1
        '
        Me.VypnoutZa1HodinuToolStripMenuItem1.Name = "VypnoutZa1HodinuToolStripMenuItem1"
        Me.VypnoutZa1HodinuToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.VypnoutZa1HodinuToolStripMenuItem1.Text = "Vypnout za 1 hodinu"
        '
        'VypnoutZa2HodinyToolStripMenuItem1
        '
        Me.VypnoutZa2HodinyToolStripMenuItem1.Name = "VypnoutZa2HodinyToolStripMenuItem1"
        Me.VypnoutZa2HodinyToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.VypnoutZa2HodinyToolStripMenuItem1.Text = "Vypnout za 2 hodiny"
        '
        'OAutoroviToolStripMenuItem
        '
        Me.OAutoroviToolStripMenuItem.Name = "OAutoroviToolStripMenuItem"
        Me.OAutoroviToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.OAutoroviToolStripMenuItem.Text = "O Programu"
        '
        'NastaveníToolStripMenuItem
        '
        Me.NastaveníToolStripMenuItem.Name = "NastaveníToolStripMenuItem"
        Me.NastaveníToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.NastaveníToolStripMenuItem.Text = "Nastavení"
        '
        'KonecToolStripMenuItem
        '
        Me.KonecToolStripMenuItem.Name = "KonecToolStripMenuItem"
        Me.KonecToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.KonecToolStripMenuItem.Text = "Konec"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDown = Me.ContextMenuStrip1
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(68, 20)
        Me.ToolStripMenuItem2.Text = "Možnosti"
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(416, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 56)
        Me.Button2.TabIndex = 9
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(416, 72)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 56)
        Me.Button4.TabIndex = 10
        Me.Button4.UseVisualStyleBackColor = True
        '
        'datum
        '
        Me.datum.Enabled = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "Aplikace"
        Me.OpenFileDialog1.Title = "Otevřít Soubor Pro Spuštění"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.DefaultExt = "Aplikace"
        Me.OpenFileDialog2.Title = "Otevřít Soubor Pro Spuštění"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 26)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(530, 174)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(522, 148)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "V určitý čas"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton10)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.RadioButton7)
        Me.Panel1.Controls.Add(Me.RadioButton6)
        Me.Panel1.Controls.Add(Me.RadioButton5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(364, 145)
        Me.Panel1.TabIndex = 0
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton10.Location = New System.Drawing.Point(3, 85)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(109, 24)
        Me.RadioButton10.TabIndex = 4
        Me.RadioButton10.Text = "Uzamknout"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(218, 9)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(132, 20)
        Me.DateTimePicker2.TabIndex = 6
        Me.DateTimePicker2.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "HH:mm:ss"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(218, 34)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(69, 20)
        Me.DateTimePicker1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(177, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Dne:"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Vypnout"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(180, 113)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(170, 23)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "Vybrat soubor"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(216, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 12)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "(HH:MM:SS)"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton7.Location = New System.Drawing.Point(3, 113)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(130, 24)
        Me.RadioButton7.TabIndex = 5
        Me.RadioButton7.Text = "Spustit soubor"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(3, 29)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(110, 24)
        Me.RadioButton6.TabIndex = 2
        Me.RadioButton6.Text = "Restartovat"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(3, 57)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(85, 24)
        Me.RadioButton5.TabIndex = 3
        Me.RadioButton5.Text = "Odhlásit"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(180, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 16)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "V:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(522, 148)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Za určitý čas"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioButton9)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.DateTimePicker3)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.RadioButton8)
        Me.Panel2.Controls.Add(Me.RadioButton3)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(364, 145)
        Me.Panel2.TabIndex = 0
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton9.Location = New System.Drawing.Point(3, 85)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(109, 24)
        Me.RadioButton9.TabIndex = 14
        Me.RadioButton9.Text = "Uzamknout"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.Location = New System.Drawing.Point(208, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "(HH:MM:SS)"
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.CustomFormat = "HH:mm:ss"
        Me.DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.Location = New System.Drawing.Point(210, 10)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.ShowUpDown = True
        Me.DateTimePicker3.Size = New System.Drawing.Size(74, 20)
        Me.DateTimePicker3.TabIndex = 16
        Me.DateTimePicker3.Value = New Date(2015, 11, 1, 0, 0, 1, 0)
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton1.TabIndex = 11
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Vypnout"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(180, 113)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(170, 23)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Vybrat soubor"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton8.Location = New System.Drawing.Point(3, 113)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(130, 24)
        Me.RadioButton8.TabIndex = 15
        Me.RadioButton8.Text = "Spustit soubor"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(3, 29)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(110, 24)
        Me.RadioButton3.TabIndex = 12
        Me.RadioButton3.Text = "Restartovat"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(3, 57)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(85, 24)
        Me.RadioButton2.TabIndex = 13
        Me.RadioButton2.Text = "Odhlásit"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(177, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 16)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Za:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 222)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(554, 22)
        Me.StatusStrip1.TabIndex = 120
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(149, 17)
        Me.ToolStripStatusLabel2.Text = "Vyberte požadovanou akci."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.Location = New System.Drawing.Point(417, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "31.12.2015 23:59:59"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(554, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'zaurcitycas
        '
        Me.zaurcitycas.Interval = 1000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(423, 203)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Copyright zendavik 2015"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(554, 244)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Automatické Vypnutí PC"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZobrazitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KonecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents datum As System.Windows.Forms.Timer
    Friend WithEvents ZrušitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OAutoroviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents NastaveníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VypnoutNyníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OdhlásitNyníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestartovatNyníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VypnoutZa5MinutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VypnoutZa15MinutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VypnoutZa30MinutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VypnoutZa45MinutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VypnoutZa1HodinuToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VypnoutZa2HodinyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents urcitycas As System.Windows.Forms.Timer
    Friend WithEvents zaurcitycas As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UzamknoutNyníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton

End Class
