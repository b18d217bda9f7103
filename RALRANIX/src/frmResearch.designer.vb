Partial Class frmR
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR))
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.C1Button1 = New C1.Win.C1Input.C1Button
        Me.C1Button2 = New C1.Win.C1Input.C1Button
        Me.C1Button3 = New C1.Win.C1Input.C1Button
        Me.C1Button4 = New C1.Win.C1Input.C1Button
        Me.C1Button5 = New C1.Win.C1Input.C1Button
        Me.C1Button6 = New C1.Win.C1Input.C1Button
        Me.C1Button7 = New C1.Win.C1Input.C1Button
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.C1Button8 = New C1.Win.C1Input.C1Button
        Me.C1ComboBox2 = New C1.Win.C1Input.C1ComboBox
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.C1Button14 = New C1.Win.C1Input.C1Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.C1Button13 = New C1.Win.C1Input.C1Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.C1Button10 = New C1.Win.C1Input.C1Button
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.C1Button11 = New C1.Win.C1Input.C1Button
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.C1Button12 = New C1.Win.C1Input.C1Button
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.CheckBox23 = New System.Windows.Forms.CheckBox
        Me.C1ComboBox3 = New C1.Win.C1Input.C1ComboBox
        Me.C1Button9 = New C1.Win.C1Input.C1Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.RadioButton23 = New System.Windows.Forms.RadioButton
        Me.RadioButton22 = New System.Windows.Forms.RadioButton
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.RadioButton25 = New System.Windows.Forms.RadioButton
        Me.RadioButton24 = New System.Windows.Forms.RadioButton
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.RadioButton31 = New System.Windows.Forms.RadioButton
        Me.RadioButton30 = New System.Windows.Forms.RadioButton
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.CheckBox24 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.RadioButton29 = New System.Windows.Forms.RadioButton
        Me.RadioButton28 = New System.Windows.Forms.RadioButton
        Me.RadioButton27 = New System.Windows.Forms.RadioButton
        Me.RadioButton26 = New System.Windows.Forms.RadioButton
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.RadioButton21 = New System.Windows.Forms.RadioButton
        Me.RadioButton20 = New System.Windows.Forms.RadioButton
        Me.RadioButton19 = New System.Windows.Forms.RadioButton
        Me.RadioButton18 = New System.Windows.Forms.RadioButton
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.RadioButton17 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.C1ComboBox4 = New C1.Win.C1Input.C1ComboBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.RadioButton45 = New System.Windows.Forms.RadioButton
        Me.RadioButton46 = New System.Windows.Forms.RadioButton
        Me.RadioButton44 = New System.Windows.Forms.RadioButton
        Me.RadioButton43 = New System.Windows.Forms.RadioButton
        Me.RadioButton42 = New System.Windows.Forms.RadioButton
        Me.RadioButton41 = New System.Windows.Forms.RadioButton
        Me.RadioButton40 = New System.Windows.Forms.RadioButton
        Me.RadioButton39 = New System.Windows.Forms.RadioButton
        Me.RadioButton38 = New System.Windows.Forms.RadioButton
        Me.RadioButton37 = New System.Windows.Forms.RadioButton
        Me.RadioButton36 = New System.Windows.Forms.RadioButton
        Me.RadioButton35 = New System.Windows.Forms.RadioButton
        Me.RadioButton34 = New System.Windows.Forms.RadioButton
        Me.RadioButton33 = New System.Windows.Forms.RadioButton
        Me.RadioButton32 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.C1ComboBox1 = New C1.Win.C1Input.C1ComboBox
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.C1ContextMenu1 = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.C1Button8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox39.SuspendLayout()
        CType(Me.C1Button14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox38.SuspendLayout()
        CType(Me.C1ComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        CType(Me.C1ComboBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.C1DockingTabPage3.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        CType(Me.C1ComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox18
        '
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'C1Button1
        '
        resources.ApplyResources(Me.C1Button1, "C1Button1")
        Me.C1Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button1.Image = My.Resources.Resources.vn0085_32
        Me.C1Button1.Name = "C1Button1"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button1, resources.GetString("C1Button1.ToolTip"))
        Me.C1Button1.UseVisualStyleBackColor = True
        Me.C1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button2
        '
        resources.ApplyResources(Me.C1Button2, "C1Button2")
        Me.C1Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button2.Image = My.Resources.Resources.vn0179_32
        Me.C1Button2.Name = "C1Button2"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button2, resources.GetString("C1Button2.ToolTip"))
        Me.C1Button2.UseVisualStyleBackColor = True
        Me.C1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button3
        '
        resources.ApplyResources(Me.C1Button3, "C1Button3")
        Me.C1Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button3.Image = My.Resources.Resources.Rlogo_32
        Me.C1Button3.Name = "C1Button3"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button3, resources.GetString("C1Button3.ToolTip"))
        Me.C1Button3.UseVisualStyleBackColor = True
        Me.C1Button3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button4
        '
        resources.ApplyResources(Me.C1Button4, "C1Button4")
        Me.C1Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button4.Image = My.Resources.Resources.ni0045_32
        Me.C1Button4.Name = "C1Button4"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button4, resources.GetString("C1Button4.ToolTip"))
        Me.C1Button4.UseVisualStyleBackColor = True
        Me.C1Button4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button5
        '
        resources.ApplyResources(Me.C1Button5, "C1Button5")
        Me.C1Button5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button5.Image = My.Resources.Resources.ni0107_32
        Me.C1Button5.Name = "C1Button5"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button5, resources.GetString("C1Button5.ToolTip"))
        Me.C1Button5.UseVisualStyleBackColor = True
        Me.C1Button5.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button6
        '
        Me.C1Button6.AllowDrop = True
        resources.ApplyResources(Me.C1Button6, "C1Button6")
        Me.C1Button6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button6.Image = My.Resources.Resources.nd0074_32
        Me.C1Button6.Name = "C1Button6"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button6, resources.GetString("C1Button6.ToolTip"))
        Me.C1Button6.UseVisualStyleBackColor = True
        Me.C1Button6.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button7
        '
        resources.ApplyResources(Me.C1Button7, "C1Button7")
        Me.C1Button7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button7.Image = My.Resources.Resources.ni0109_32
        Me.C1Button7.Name = "C1Button7"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button7, resources.GetString("C1Button7.ToolTip"))
        Me.C1Button7.UseVisualStyleBackColor = True
        Me.C1Button7.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CheckBox8
        '
        resources.ApplyResources(Me.CheckBox8, "CheckBox8")
        Me.CheckBox8.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox8.Name = "CheckBox8"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox8, resources.GetString("CheckBox8.ToolTip"))
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        resources.ApplyResources(Me.CheckBox9, "CheckBox9")
        Me.CheckBox9.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox9.Name = "CheckBox9"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox9, resources.GetString("CheckBox9.ToolTip"))
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        resources.ApplyResources(Me.CheckBox10, "CheckBox10")
        Me.CheckBox10.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox10.Name = "CheckBox10"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox10, resources.GetString("CheckBox10.ToolTip"))
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        resources.ApplyResources(Me.CheckBox11, "CheckBox11")
        Me.CheckBox11.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox11.Name = "CheckBox11"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox11, resources.GetString("CheckBox11.ToolTip"))
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        resources.ApplyResources(Me.CheckBox12, "CheckBox12")
        Me.CheckBox12.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox12.Name = "CheckBox12"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox12, resources.GetString("CheckBox12.ToolTip"))
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        resources.ApplyResources(Me.CheckBox13, "CheckBox13")
        Me.CheckBox13.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox13.Name = "CheckBox13"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox13, resources.GetString("CheckBox13.ToolTip"))
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox17
        '
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'GroupBox19
        '
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'GroupBox9
        '
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'GroupBox10
        '
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'GroupBox11
        '
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'GroupBox12
        '
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'GroupBox14
        '
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'GroupBox13
        '
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'GroupBox6
        '
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'GroupBox15
        '
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'GroupBox16
        '
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.C1DockingTab1)
        Me.Panel1.Controls.Add(Me.CheckBox13)
        Me.Panel1.Controls.Add(Me.CheckBox12)
        Me.Panel1.Controls.Add(Me.CheckBox11)
        Me.Panel1.Controls.Add(Me.CheckBox10)
        Me.Panel1.Controls.Add(Me.CheckBox9)
        Me.Panel1.Controls.Add(Me.CheckBox8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.C1ComboBox1)
        Me.Panel1.Controls.Add(Me.C1Button7)
        Me.Panel1.Controls.Add(Me.C1Button6)
        Me.Panel1.Controls.Add(Me.C1Button5)
        Me.Panel1.Controls.Add(Me.C1Button4)
        Me.Panel1.Controls.Add(Me.C1Button3)
        Me.Panel1.Controls.Add(Me.C1Button2)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.C1Button1)
        Me.Panel1.Name = "Panel1"
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        resources.ApplyResources(Me.C1DockingTab1, "C1DockingTab1")
        Me.C1DockingTab1.HotTrack = True
        Me.C1DockingTab1.Indent = 0
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Padding = New System.Drawing.Point(3, 3)
        Me.C1DockingTab1.SelectedTabBold = True
        Me.C1DockingTab1.TabAreaSpacing = 3
        Me.C1DockingTab1.TabsSpacing = 0
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox2)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox39)
        Me.C1DockingTabPage1.Controls.Add(Me.GroupBox38)
        resources.ApplyResources(Me.C1DockingTabPage1, "C1DockingTabPage1")
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage1.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage1.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage1.TabForeColorSelected = System.Drawing.Color.Black
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.C1Button8)
        Me.GroupBox2.Controls.Add(Me.C1ComboBox2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox1.Name = "CheckBox1"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'C1Button8
        '
        resources.ApplyResources(Me.C1Button8, "C1Button8")
        Me.C1Button8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button8.Image = My.Resources.Resources.Rlogo_32
        Me.C1Button8.Name = "C1Button8"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button8, resources.GetString("C1Button8.ToolTip"))
        Me.C1Button8.UseVisualStyleBackColor = True
        Me.C1Button8.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1ComboBox2
        '
        Me.C1ComboBox2.AllowDrop = True
        Me.C1ComboBox2.AllowSpinLoop = False
        Me.C1ComboBox2.BackColor = System.Drawing.Color.White
        Me.C1ComboBox2.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox2, "C1ComboBox2")
        Me.C1ComboBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox2.ItemsDisplayMember = ""
        Me.C1ComboBox2.ItemsValueMember = ""
        Me.C1ComboBox2.Name = "C1ComboBox2"
        Me.C1ComboBox2.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox2.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.C1Button14)
        Me.GroupBox39.Controls.Add(Me.ListBox1)
        Me.GroupBox39.Controls.Add(Me.C1Button13)
        Me.GroupBox39.Controls.Add(Me.TextBox2)
        Me.GroupBox39.Controls.Add(Me.CheckBox7)
        Me.GroupBox39.Controls.Add(Me.C1Button10)
        Me.GroupBox39.Controls.Add(Me.CheckBox6)
        Me.GroupBox39.Controls.Add(Me.C1Button11)
        Me.GroupBox39.Controls.Add(Me.CheckBox5)
        Me.GroupBox39.Controls.Add(Me.C1Button12)
        resources.ApplyResources(Me.GroupBox39, "GroupBox39")
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.TabStop = False
        '
        'C1Button14
        '
        resources.ApplyResources(Me.C1Button14, "C1Button14")
        Me.C1Button14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button14.Image = My.Resources.Resources.vn0091_32
        Me.C1Button14.Name = "C1Button14"
        Me.C1Button14.UseVisualStyleBackColor = True
        Me.C1Button14.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'ListBox1
        '
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Name = "ListBox1"
        '
        'C1Button13
        '
        resources.ApplyResources(Me.C1Button13, "C1Button13")
        Me.C1Button13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button13.Image = My.Resources.Resources.vn0092_32
        Me.C1Button13.Name = "C1Button13"
        Me.C1Button13.UseVisualStyleBackColor = True
        Me.C1Button13.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'TextBox2
        '
        Me.TextBox2.AllowDrop = True
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        '
        'CheckBox7
        '
        resources.ApplyResources(Me.CheckBox7, "CheckBox7")
        Me.CheckBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox7.Name = "CheckBox7"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox7, resources.GetString("CheckBox7.ToolTip"))
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'C1Button10
        '
        resources.ApplyResources(Me.C1Button10, "C1Button10")
        Me.C1Button10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button10.Image = My.Resources.Resources.browse_32
        Me.C1Button10.Name = "C1Button10"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button10, resources.GetString("C1Button10.ToolTip"))
        Me.C1Button10.UseVisualStyleBackColor = True
        Me.C1Button10.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CheckBox6
        '
        resources.ApplyResources(Me.CheckBox6, "CheckBox6")
        Me.CheckBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox6.Name = "CheckBox6"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox6, resources.GetString("CheckBox6.ToolTip"))
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'C1Button11
        '
        resources.ApplyResources(Me.C1Button11, "C1Button11")
        Me.C1Button11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button11.Image = My.Resources.Resources.vn0083_32
        Me.C1Button11.Name = "C1Button11"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button11, resources.GetString("C1Button11.ToolTip"))
        Me.C1Button11.UseVisualStyleBackColor = True
        Me.C1Button11.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CheckBox5
        '
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox5.Name = "CheckBox5"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox5, resources.GetString("CheckBox5.ToolTip"))
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'C1Button12
        '
        resources.ApplyResources(Me.C1Button12, "C1Button12")
        Me.C1Button12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button12.Image = My.Resources.Resources.vn0084_32
        Me.C1Button12.Name = "C1Button12"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button12, resources.GetString("C1Button12.ToolTip"))
        Me.C1Button12.UseVisualStyleBackColor = True
        Me.C1Button12.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.CheckBox23)
        Me.GroupBox38.Controls.Add(Me.C1ComboBox3)
        Me.GroupBox38.Controls.Add(Me.C1Button9)
        Me.GroupBox38.Controls.Add(Me.CheckBox2)
        Me.GroupBox38.Controls.Add(Me.CheckBox3)
        Me.GroupBox38.Controls.Add(Me.CheckBox4)
        resources.ApplyResources(Me.GroupBox38, "GroupBox38")
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.TabStop = False
        '
        'CheckBox23
        '
        resources.ApplyResources(Me.CheckBox23, "CheckBox23")
        Me.CheckBox23.Checked = True
        Me.CheckBox23.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox23.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox23.Name = "CheckBox23"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox23, resources.GetString("CheckBox23.ToolTip"))
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'C1ComboBox3
        '
        Me.C1ComboBox3.AllowDrop = True
        Me.C1ComboBox3.AllowSpinLoop = False
        Me.C1ComboBox3.BackColor = System.Drawing.Color.White
        Me.C1ComboBox3.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox3, "C1ComboBox3")
        Me.C1ComboBox3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox3.ItemsDisplayMember = ""
        Me.C1ComboBox3.ItemsValueMember = ""
        Me.C1ComboBox3.Name = "C1ComboBox3"
        Me.C1ComboBox3.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox3.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1Button9
        '
        resources.ApplyResources(Me.C1Button9, "C1Button9")
        Me.C1Button9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1Button9.Image = My.Resources.Resources.browse_32
        Me.C1Button9.Name = "C1Button9"
        Me.C1SuperTooltip1.SetToolTip(Me.C1Button9, resources.GetString("C1Button9.ToolTip"))
        Me.C1Button9.UseVisualStyleBackColor = True
        Me.C1Button9.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox2.Name = "CheckBox2"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox2, resources.GetString("CheckBox2.ToolTip"))
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox3.Name = "CheckBox3"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox3, resources.GetString("CheckBox3.ToolTip"))
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox4.Name = "CheckBox4"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox4, resources.GetString("CheckBox4.ToolTip"))
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage2.Controls.Add(Me.GroupBox23)
        resources.ApplyResources(Me.C1DockingTabPage2, "C1DockingTabPage2")
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage2.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage2.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage2.TabForeColorSelected = System.Drawing.Color.Black
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.GroupBox24)
        Me.GroupBox23.Controls.Add(Me.GroupBox25)
        Me.GroupBox23.Controls.Add(Me.GroupBox26)
        Me.GroupBox23.Controls.Add(Me.GroupBox27)
        Me.GroupBox23.Controls.Add(Me.GroupBox28)
        Me.GroupBox23.Controls.Add(Me.GroupBox29)
        Me.GroupBox23.Controls.Add(Me.GroupBox31)
        Me.GroupBox23.Controls.Add(Me.GroupBox32)
        Me.GroupBox23.Controls.Add(Me.GroupBox33)
        Me.GroupBox23.Controls.Add(Me.GroupBox34)
        Me.GroupBox23.Controls.Add(Me.GroupBox35)
        Me.GroupBox23.Controls.Add(Me.GroupBox36)
        Me.GroupBox23.Controls.Add(Me.GroupBox37)
        resources.ApplyResources(Me.GroupBox23, "GroupBox23")
        Me.GroupBox23.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.TabStop = False
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.RadioButton23)
        Me.GroupBox24.Controls.Add(Me.RadioButton22)
        resources.ApplyResources(Me.GroupBox24, "GroupBox24")
        Me.GroupBox24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.TabStop = False
        '
        'RadioButton23
        '
        resources.ApplyResources(Me.RadioButton23, "RadioButton23")
        Me.RadioButton23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton23.Name = "RadioButton23"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton23, resources.GetString("RadioButton23.ToolTip"))
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        resources.ApplyResources(Me.RadioButton22, "RadioButton22")
        Me.RadioButton22.Checked = True
        Me.RadioButton22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton22, resources.GetString("RadioButton22.ToolTip"))
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.RadioButton10)
        Me.GroupBox25.Controls.Add(Me.RadioButton9)
        resources.ApplyResources(Me.GroupBox25, "GroupBox25")
        Me.GroupBox25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.TabStop = False
        '
        'RadioButton10
        '
        resources.ApplyResources(Me.RadioButton10, "RadioButton10")
        Me.RadioButton10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton10.Name = "RadioButton10"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton10, resources.GetString("RadioButton10.ToolTip"))
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        resources.ApplyResources(Me.RadioButton9, "RadioButton9")
        Me.RadioButton9.Checked = True
        Me.RadioButton9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton9, resources.GetString("RadioButton9.ToolTip"))
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.RadioButton25)
        Me.GroupBox26.Controls.Add(Me.RadioButton24)
        resources.ApplyResources(Me.GroupBox26, "GroupBox26")
        Me.GroupBox26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.TabStop = False
        '
        'RadioButton25
        '
        resources.ApplyResources(Me.RadioButton25, "RadioButton25")
        Me.RadioButton25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton25.Name = "RadioButton25"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton25, resources.GetString("RadioButton25.ToolTip"))
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        resources.ApplyResources(Me.RadioButton24, "RadioButton24")
        Me.RadioButton24.Checked = True
        Me.RadioButton24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton24, resources.GetString("RadioButton24.ToolTip"))
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.RadioButton31)
        Me.GroupBox27.Controls.Add(Me.RadioButton30)
        Me.GroupBox27.Controls.Add(Me.CheckBox20)
        resources.ApplyResources(Me.GroupBox27, "GroupBox27")
        Me.GroupBox27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.TabStop = False
        '
        'RadioButton31
        '
        resources.ApplyResources(Me.RadioButton31, "RadioButton31")
        Me.RadioButton31.Checked = True
        Me.RadioButton31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        resources.ApplyResources(Me.RadioButton30, "RadioButton30")
        Me.RadioButton30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        resources.ApplyResources(Me.CheckBox20, "CheckBox20")
        Me.CheckBox20.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.CheckBox24)
        Me.GroupBox28.Controls.Add(Me.CheckBox19)
        Me.GroupBox28.Controls.Add(Me.RadioButton29)
        Me.GroupBox28.Controls.Add(Me.RadioButton28)
        Me.GroupBox28.Controls.Add(Me.RadioButton27)
        Me.GroupBox28.Controls.Add(Me.RadioButton26)
        resources.ApplyResources(Me.GroupBox28, "GroupBox28")
        Me.GroupBox28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.TabStop = False
        '
        'CheckBox24
        '
        resources.ApplyResources(Me.CheckBox24, "CheckBox24")
        Me.CheckBox24.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox24.Name = "CheckBox24"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox24, resources.GetString("CheckBox24.ToolTip"))
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        resources.ApplyResources(Me.CheckBox19, "CheckBox19")
        Me.CheckBox19.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox19.Name = "CheckBox19"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox19, resources.GetString("CheckBox19.ToolTip"))
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        resources.ApplyResources(Me.RadioButton29, "RadioButton29")
        Me.RadioButton29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton29.Name = "RadioButton29"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton29, resources.GetString("RadioButton29.ToolTip"))
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        resources.ApplyResources(Me.RadioButton28, "RadioButton28")
        Me.RadioButton28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton28.Name = "RadioButton28"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton28, resources.GetString("RadioButton28.ToolTip"))
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        resources.ApplyResources(Me.RadioButton27, "RadioButton27")
        Me.RadioButton27.Checked = True
        Me.RadioButton27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton27, resources.GetString("RadioButton27.ToolTip"))
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton26
        '
        resources.ApplyResources(Me.RadioButton26, "RadioButton26")
        Me.RadioButton26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton26.Name = "RadioButton26"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton26, resources.GetString("RadioButton26.ToolTip"))
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.CheckBox17)
        Me.GroupBox29.Controls.Add(Me.CheckBox16)
        Me.GroupBox29.Controls.Add(Me.GroupBox30)
        resources.ApplyResources(Me.GroupBox29, "GroupBox29")
        Me.GroupBox29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.TabStop = False
        '
        'CheckBox17
        '
        resources.ApplyResources(Me.CheckBox17, "CheckBox17")
        Me.CheckBox17.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        resources.ApplyResources(Me.CheckBox16, "CheckBox16")
        Me.CheckBox16.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.TextBox3)
        Me.GroupBox30.Controls.Add(Me.RadioButton21)
        Me.GroupBox30.Controls.Add(Me.RadioButton20)
        Me.GroupBox30.Controls.Add(Me.RadioButton19)
        Me.GroupBox30.Controls.Add(Me.RadioButton18)
        resources.ApplyResources(Me.GroupBox30, "GroupBox30")
        Me.GroupBox30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.TabStop = False
        '
        'TextBox3
        '
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.Name = "TextBox3"
        '
        'RadioButton21
        '
        resources.ApplyResources(Me.RadioButton21, "RadioButton21")
        Me.RadioButton21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'RadioButton20
        '
        resources.ApplyResources(Me.RadioButton20, "RadioButton20")
        Me.RadioButton20.Checked = True
        Me.RadioButton20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton20, resources.GetString("RadioButton20.ToolTip"))
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'RadioButton19
        '
        resources.ApplyResources(Me.RadioButton19, "RadioButton19")
        Me.RadioButton19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton19.Name = "RadioButton19"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton19, resources.GetString("RadioButton19.ToolTip"))
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        resources.ApplyResources(Me.RadioButton18, "RadioButton18")
        Me.RadioButton18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton18.Name = "RadioButton18"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton18, resources.GetString("RadioButton18.ToolTip"))
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.CheckBox15)
        Me.GroupBox31.Controls.Add(Me.RadioButton17)
        Me.GroupBox31.Controls.Add(Me.RadioButton16)
        Me.GroupBox31.Controls.Add(Me.RadioButton15)
        resources.ApplyResources(Me.GroupBox31, "GroupBox31")
        Me.GroupBox31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.TabStop = False
        '
        'CheckBox15
        '
        resources.ApplyResources(Me.CheckBox15, "CheckBox15")
        Me.CheckBox15.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'RadioButton17
        '
        resources.ApplyResources(Me.RadioButton17, "RadioButton17")
        Me.RadioButton17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton17.Name = "RadioButton17"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton17, resources.GetString("RadioButton17.ToolTip"))
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        resources.ApplyResources(Me.RadioButton16, "RadioButton16")
        Me.RadioButton16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton16.Name = "RadioButton16"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton16, resources.GetString("RadioButton16.ToolTip"))
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        resources.ApplyResources(Me.RadioButton15, "RadioButton15")
        Me.RadioButton15.Checked = True
        Me.RadioButton15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton15, resources.GetString("RadioButton15.ToolTip"))
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.RadioButton8)
        Me.GroupBox32.Controls.Add(Me.RadioButton7)
        Me.GroupBox32.Controls.Add(Me.RadioButton6)
        resources.ApplyResources(Me.GroupBox32, "GroupBox32")
        Me.GroupBox32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.TabStop = False
        '
        'RadioButton8
        '
        resources.ApplyResources(Me.RadioButton8, "RadioButton8")
        Me.RadioButton8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton8.Name = "RadioButton8"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton8, resources.GetString("RadioButton8.ToolTip"))
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        resources.ApplyResources(Me.RadioButton7, "RadioButton7")
        Me.RadioButton7.Checked = True
        Me.RadioButton7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton7, resources.GetString("RadioButton7.ToolTip"))
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        resources.ApplyResources(Me.RadioButton6, "RadioButton6")
        Me.RadioButton6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton6.Name = "RadioButton6"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton6, resources.GetString("RadioButton6.ToolTip"))
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.CheckBox18)
        Me.GroupBox33.Controls.Add(Me.TextBox8)
        Me.GroupBox33.Controls.Add(Me.Label10)
        Me.GroupBox33.Controls.Add(Me.TextBox7)
        Me.GroupBox33.Controls.Add(Me.C1ComboBox4)
        Me.GroupBox33.Controls.Add(Me.TextBox6)
        Me.GroupBox33.Controls.Add(Me.Label9)
        Me.GroupBox33.Controls.Add(Me.TextBox5)
        Me.GroupBox33.Controls.Add(Me.Label8)
        Me.GroupBox33.Controls.Add(Me.TextBox4)
        Me.GroupBox33.Controls.Add(Me.Label7)
        Me.GroupBox33.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox33, "GroupBox33")
        Me.GroupBox33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.TabStop = False
        '
        'CheckBox18
        '
        resources.ApplyResources(Me.CheckBox18, "CheckBox18")
        Me.CheckBox18.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox18.Name = "CheckBox18"
        Me.C1SuperTooltip1.SetToolTip(Me.CheckBox18, resources.GetString("CheckBox18.ToolTip"))
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        resources.ApplyResources(Me.TextBox8, "TextBox8")
        Me.TextBox8.Name = "TextBox8"
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox8, resources.GetString("TextBox8.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label10.Name = "Label10"
        '
        'TextBox7
        '
        resources.ApplyResources(Me.TextBox7, "TextBox7")
        Me.TextBox7.Name = "TextBox7"
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox7, resources.GetString("TextBox7.ToolTip"))
        '
        'C1ComboBox4
        '
        Me.C1ComboBox4.AllowSpinLoop = False
        Me.C1ComboBox4.BackColor = System.Drawing.Color.White
        Me.C1ComboBox4.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox4, "C1ComboBox4")
        Me.C1ComboBox4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox4.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox4.InitialSelectedIndex = 0
        Me.C1ComboBox4.Items.Add("Do not adjust")
        Me.C1ComboBox4.Items.Add("Adjust Nitrogen only")
        Me.C1ComboBox4.Items.Add("Adjust BCAA only")
        Me.C1ComboBox4.Items.Add("Adjust N and BCAA")
        Me.C1ComboBox4.ItemsDisplayMember = ""
        Me.C1ComboBox4.ItemsValueMember = ""
        Me.C1ComboBox4.Name = "C1ComboBox4"
        Me.C1ComboBox4.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox4.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'TextBox6
        '
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.Name = "TextBox6"
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox6, resources.GetString("TextBox6.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label9.Name = "Label9"
        '
        'TextBox5
        '
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.Name = "TextBox5"
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox5, resources.GetString("TextBox5.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label8.Name = "Label8"
        '
        'TextBox4
        '
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox4, resources.GetString("TextBox4.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.RadioButton14)
        Me.GroupBox34.Controls.Add(Me.RadioButton13)
        resources.ApplyResources(Me.GroupBox34, "GroupBox34")
        Me.GroupBox34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.TabStop = False
        '
        'RadioButton14
        '
        resources.ApplyResources(Me.RadioButton14, "RadioButton14")
        Me.RadioButton14.Checked = True
        Me.RadioButton14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton14, resources.GetString("RadioButton14.ToolTip"))
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        resources.ApplyResources(Me.RadioButton13, "RadioButton13")
        Me.RadioButton13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton13.Name = "RadioButton13"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton13, resources.GetString("RadioButton13.ToolTip"))
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.RadioButton2)
        Me.GroupBox35.Controls.Add(Me.CheckBox14)
        Me.GroupBox35.Controls.Add(Me.RadioButton1)
        resources.ApplyResources(Me.GroupBox35, "GroupBox35")
        Me.GroupBox35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.TabStop = False
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton2, resources.GetString("RadioButton2.ToolTip"))
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        resources.ApplyResources(Me.CheckBox14, "CheckBox14")
        Me.CheckBox14.Checked = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox14.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton1, resources.GetString("RadioButton1.ToolTip"))
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.RadioButton5)
        Me.GroupBox36.Controls.Add(Me.RadioButton4)
        Me.GroupBox36.Controls.Add(Me.RadioButton3)
        resources.ApplyResources(Me.GroupBox36, "GroupBox36")
        Me.GroupBox36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.TabStop = False
        '
        'RadioButton5
        '
        resources.ApplyResources(Me.RadioButton5, "RadioButton5")
        Me.RadioButton5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton5.Name = "RadioButton5"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton5, resources.GetString("RadioButton5.ToolTip"))
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton4.Name = "RadioButton4"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton4, resources.GetString("RadioButton4.ToolTip"))
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Checked = True
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton3, resources.GetString("RadioButton3.ToolTip"))
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.RadioButton11)
        Me.GroupBox37.Controls.Add(Me.RadioButton12)
        resources.ApplyResources(Me.GroupBox37, "GroupBox37")
        Me.GroupBox37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.TabStop = False
        '
        'RadioButton11
        '
        resources.ApplyResources(Me.RadioButton11, "RadioButton11")
        Me.RadioButton11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton11.Name = "RadioButton11"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton11, resources.GetString("RadioButton11.ToolTip"))
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        resources.ApplyResources(Me.RadioButton12, "RadioButton12")
        Me.RadioButton12.Checked = True
        Me.RadioButton12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton12, resources.GetString("RadioButton12.ToolTip"))
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage3.Controls.Add(Me.GroupBox20)
        resources.ApplyResources(Me.C1DockingTabPage3, "C1DockingTabPage3")
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage3.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage3.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage3.TabForeColorSelected = System.Drawing.Color.Black
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.CheckBox22)
        Me.GroupBox20.Controls.Add(Me.CheckBox21)
        Me.GroupBox20.Controls.Add(Me.GroupBox21)
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'CheckBox22
        '
        resources.ApplyResources(Me.CheckBox22, "CheckBox22")
        Me.CheckBox22.Checked = True
        Me.CheckBox22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox22.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        resources.ApplyResources(Me.CheckBox21, "CheckBox21")
        Me.CheckBox21.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.GroupBox22)
        Me.GroupBox21.Controls.Add(Me.RadioButton38)
        Me.GroupBox21.Controls.Add(Me.RadioButton37)
        Me.GroupBox21.Controls.Add(Me.RadioButton36)
        Me.GroupBox21.Controls.Add(Me.RadioButton35)
        Me.GroupBox21.Controls.Add(Me.RadioButton34)
        Me.GroupBox21.Controls.Add(Me.RadioButton33)
        Me.GroupBox21.Controls.Add(Me.RadioButton32)
        resources.ApplyResources(Me.GroupBox21, "GroupBox21")
        Me.GroupBox21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.TabStop = False
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RadioButton45)
        Me.GroupBox22.Controls.Add(Me.RadioButton46)
        Me.GroupBox22.Controls.Add(Me.RadioButton44)
        Me.GroupBox22.Controls.Add(Me.RadioButton43)
        Me.GroupBox22.Controls.Add(Me.RadioButton42)
        Me.GroupBox22.Controls.Add(Me.RadioButton41)
        Me.GroupBox22.Controls.Add(Me.RadioButton40)
        Me.GroupBox22.Controls.Add(Me.RadioButton39)
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'RadioButton45
        '
        resources.ApplyResources(Me.RadioButton45, "RadioButton45")
        Me.RadioButton45.Checked = True
        Me.RadioButton45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton45.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton45, resources.GetString("RadioButton45.ToolTip"))
        Me.RadioButton45.UseVisualStyleBackColor = True
        '
        'RadioButton46
        '
        resources.ApplyResources(Me.RadioButton46, "RadioButton46")
        Me.RadioButton46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton46.UseVisualStyleBackColor = True
        '
        'RadioButton44
        '
        resources.ApplyResources(Me.RadioButton44, "RadioButton44")
        Me.RadioButton44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton44.Name = "RadioButton44"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton44, resources.GetString("RadioButton44.ToolTip"))
        Me.RadioButton44.UseVisualStyleBackColor = True
        '
        'RadioButton43
        '
        resources.ApplyResources(Me.RadioButton43, "RadioButton43")
        Me.RadioButton43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton43.Name = "RadioButton43"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton43, resources.GetString("RadioButton43.ToolTip"))
        Me.RadioButton43.UseVisualStyleBackColor = True
        '
        'RadioButton42
        '
        resources.ApplyResources(Me.RadioButton42, "RadioButton42")
        Me.RadioButton42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton42.Name = "RadioButton42"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton42, resources.GetString("RadioButton42.ToolTip"))
        Me.RadioButton42.UseVisualStyleBackColor = True
        '
        'RadioButton41
        '
        resources.ApplyResources(Me.RadioButton41, "RadioButton41")
        Me.RadioButton41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton41.Name = "RadioButton41"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton41, resources.GetString("RadioButton41.ToolTip"))
        Me.RadioButton41.UseVisualStyleBackColor = True
        '
        'RadioButton40
        '
        resources.ApplyResources(Me.RadioButton40, "RadioButton40")
        Me.RadioButton40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton40.Name = "RadioButton40"
        Me.RadioButton40.UseVisualStyleBackColor = True
        '
        'RadioButton39
        '
        resources.ApplyResources(Me.RadioButton39, "RadioButton39")
        Me.RadioButton39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.UseVisualStyleBackColor = True
        '
        'RadioButton38
        '
        resources.ApplyResources(Me.RadioButton38, "RadioButton38")
        Me.RadioButton38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton38.Name = "RadioButton38"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton38, resources.GetString("RadioButton38.ToolTip"))
        Me.RadioButton38.UseVisualStyleBackColor = True
        '
        'RadioButton37
        '
        resources.ApplyResources(Me.RadioButton37, "RadioButton37")
        Me.RadioButton37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton37.Name = "RadioButton37"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton37, resources.GetString("RadioButton37.ToolTip"))
        Me.RadioButton37.UseVisualStyleBackColor = True
        '
        'RadioButton36
        '
        resources.ApplyResources(Me.RadioButton36, "RadioButton36")
        Me.RadioButton36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton36.Name = "RadioButton36"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton36, resources.GetString("RadioButton36.ToolTip"))
        Me.RadioButton36.UseVisualStyleBackColor = True
        '
        'RadioButton35
        '
        resources.ApplyResources(Me.RadioButton35, "RadioButton35")
        Me.RadioButton35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton35.Name = "RadioButton35"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton35, resources.GetString("RadioButton35.ToolTip"))
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'RadioButton34
        '
        resources.ApplyResources(Me.RadioButton34, "RadioButton34")
        Me.RadioButton34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton34.Name = "RadioButton34"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton34, resources.GetString("RadioButton34.ToolTip"))
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'RadioButton33
        '
        resources.ApplyResources(Me.RadioButton33, "RadioButton33")
        Me.RadioButton33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton33.Name = "RadioButton33"
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton33, resources.GetString("RadioButton33.ToolTip"))
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        resources.ApplyResources(Me.RadioButton32, "RadioButton32")
        Me.RadioButton32.Checked = True
        Me.RadioButton32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.TabStop = True
        Me.C1SuperTooltip1.SetToolTip(Me.RadioButton32, resources.GetString("RadioButton32.ToolTip"))
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'C1ComboBox1
        '
        Me.C1ComboBox1.AllowSpinLoop = False
        Me.C1ComboBox1.BackColor = System.Drawing.Color.White
        Me.C1ComboBox1.BorderColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.C1ComboBox1, "C1ComboBox1")
        Me.C1ComboBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.C1ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1ComboBox1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1ComboBox1.InitialSelectedIndex = 0
        Me.C1ComboBox1.ItemsDisplayMember = ""
        Me.C1ComboBox1.ItemsValueMember = ""
        Me.C1ComboBox1.Name = "C1ComboBox1"
        Me.C1ComboBox1.Style.DropDownBackColor = System.Drawing.Color.White
        Me.C1ComboBox1.Style.DropDownBorderColor = System.Drawing.Color.LightSteelBlue
        Me.C1ComboBox1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.BackColor = System.Drawing.Color.LemonChiffon
        Me.C1SuperTooltip1.BackgroundGradient = C1.Win.C1SuperTooltip.BackgroundGradient.None
        Me.C1SuperTooltip1.BackgroundImageLayout = C1.Win.C1SuperTooltip.BackgroundImageLayout.None
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.IsBalloon = True
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Me.C1SuperTooltip1.RoundedCorners = True
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Owner = Me
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink2})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        resources.ApplyResources(Me.C1ContextMenu1, "C1ContextMenu1")
        '
        'C1CommandLink2
        '
        resources.ApplyResources(Me.C1CommandLink2, "C1CommandLink2")
        '
        'frmR
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmR"
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.C1Button8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        CType(Me.C1Button14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        CType(Me.C1ComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        CType(Me.C1ComboBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.C1ComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
