Partial Class MelteTec
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MelteTec))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GrpYourStat = New System.Windows.Forms.GroupBox()
        Me.LblGrpYourStat3b = New System.Windows.Forms.Label()
        Me.LblGrpYourStat4b = New System.Windows.Forms.Label()
        Me.LblGrpYourStat2b = New System.Windows.Forms.Label()
        Me.LblGrpYourStat1b = New System.Windows.Forms.Label()
        Me.LblGrpYourStat3a = New System.Windows.Forms.Label()
        Me.LblGrpYourStat4a = New System.Windows.Forms.Label()
        Me.LblGrpYourStat2a = New System.Windows.Forms.Label()
        Me.LblGrpYourStat1a = New System.Windows.Forms.Label()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.ChkMainUnlock = New System.Windows.Forms.CheckBox()
        Me.GrpClassStat = New System.Windows.Forms.GroupBox()
        Me.LblGrpClassStat3b = New System.Windows.Forms.Label()
        Me.LblGrpClassStat4b = New System.Windows.Forms.Label()
        Me.LblGrpClassStat2b = New System.Windows.Forms.Label()
        Me.LblGrpClassStat1b = New System.Windows.Forms.Label()
        Me.LblGrpClassStat3a = New System.Windows.Forms.Label()
        Me.LblGrpClassStat4a = New System.Windows.Forms.Label()
        Me.LblGrpClassStat2a = New System.Windows.Forms.Label()
        Me.LblGrpClassStat1a = New System.Windows.Forms.Label()
        Me.BtnBackMain = New System.Windows.Forms.Button()
        Me.BtnToCourse = New System.Windows.Forms.Button()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.BtnForecast = New System.Windows.Forms.Button()
        Me.BtnTarget = New System.Windows.Forms.Button()
        Me.ChkAlwaysTop = New System.Windows.Forms.CheckBox()
        Me.BtnArchive = New System.Windows.Forms.Button()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GrpYourStat.SuspendLayout()
        Me.GrpClassStat.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.ShowAlways = True
        '
        'GrpYourStat
        '
        Me.GrpYourStat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GrpYourStat.BackgroundImage = CType(resources.GetObject("GrpYourStat.BackgroundImage"), System.Drawing.Bitmap)
        Me.GrpYourStat.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblGrpYourStat3b, Me.LblGrpYourStat4b, Me.LblGrpYourStat2b, Me.LblGrpYourStat1b, Me.LblGrpYourStat3a, Me.LblGrpYourStat4a, Me.LblGrpYourStat2a, Me.LblGrpYourStat1a})
        Me.GrpYourStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpYourStat.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GrpYourStat.Location = New System.Drawing.Point(16, 261)
        Me.GrpYourStat.Name = "GrpYourStat"
        Me.GrpYourStat.Size = New System.Drawing.Size(272, 128)
        Me.GrpYourStat.TabIndex = 20
        Me.GrpYourStat.TabStop = False
        Me.GrpYourStat.Text = "GrpYourStat"
        Me.ToolTip.SetToolTip(Me.GrpYourStat, "Your overall or course statistics are displayed here.")
        '
        'LblGrpYourStat3b
        '
        Me.LblGrpYourStat3b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat3b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat3b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat3b.Location = New System.Drawing.Point(152, 72)
        Me.LblGrpYourStat3b.Name = "LblGrpYourStat3b"
        Me.LblGrpYourStat3b.Size = New System.Drawing.Size(112, 23)
        Me.LblGrpYourStat3b.TabIndex = 7
        Me.LblGrpYourStat3b.Text = "LblGrpYourStat3"
        Me.LblGrpYourStat3b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpYourStat4b
        '
        Me.LblGrpYourStat4b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat4b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat4b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat4b.Location = New System.Drawing.Point(152, 96)
        Me.LblGrpYourStat4b.Name = "LblGrpYourStat4b"
        Me.LblGrpYourStat4b.Size = New System.Drawing.Size(112, 23)
        Me.LblGrpYourStat4b.TabIndex = 6
        Me.LblGrpYourStat4b.Text = "LblGrpYourStat4"
        Me.LblGrpYourStat4b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpYourStat2b
        '
        Me.LblGrpYourStat2b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat2b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat2b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat2b.Location = New System.Drawing.Point(152, 48)
        Me.LblGrpYourStat2b.Name = "LblGrpYourStat2b"
        Me.LblGrpYourStat2b.Size = New System.Drawing.Size(112, 24)
        Me.LblGrpYourStat2b.TabIndex = 5
        Me.LblGrpYourStat2b.Text = "LblGrpYourStat2"
        Me.LblGrpYourStat2b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpYourStat1b
        '
        Me.LblGrpYourStat1b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat1b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat1b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat1b.Location = New System.Drawing.Point(152, 24)
        Me.LblGrpYourStat1b.Name = "LblGrpYourStat1b"
        Me.LblGrpYourStat1b.Size = New System.Drawing.Size(112, 23)
        Me.LblGrpYourStat1b.TabIndex = 4
        Me.LblGrpYourStat1b.Text = "LblGrpYourStat1"
        Me.LblGrpYourStat1b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpYourStat3a
        '
        Me.LblGrpYourStat3a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat3a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat3a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat3a.Location = New System.Drawing.Point(8, 72)
        Me.LblGrpYourStat3a.Name = "LblGrpYourStat3a"
        Me.LblGrpYourStat3a.Size = New System.Drawing.Size(144, 23)
        Me.LblGrpYourStat3a.TabIndex = 3
        Me.LblGrpYourStat3a.Text = "LblGrpYourStat3"
        Me.LblGrpYourStat3a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpYourStat4a
        '
        Me.LblGrpYourStat4a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat4a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat4a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat4a.Location = New System.Drawing.Point(8, 96)
        Me.LblGrpYourStat4a.Name = "LblGrpYourStat4a"
        Me.LblGrpYourStat4a.Size = New System.Drawing.Size(144, 23)
        Me.LblGrpYourStat4a.TabIndex = 2
        Me.LblGrpYourStat4a.Text = "LblGrpYourStat4"
        Me.LblGrpYourStat4a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpYourStat2a
        '
        Me.LblGrpYourStat2a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat2a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat2a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat2a.Location = New System.Drawing.Point(8, 48)
        Me.LblGrpYourStat2a.Name = "LblGrpYourStat2a"
        Me.LblGrpYourStat2a.Size = New System.Drawing.Size(144, 24)
        Me.LblGrpYourStat2a.TabIndex = 1
        Me.LblGrpYourStat2a.Text = "LblGrpYourStat2"
        Me.LblGrpYourStat2a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpYourStat1a
        '
        Me.LblGrpYourStat1a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpYourStat1a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpYourStat1a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpYourStat1a.Location = New System.Drawing.Point(8, 24)
        Me.LblGrpYourStat1a.Name = "LblGrpYourStat1a"
        Me.LblGrpYourStat1a.Size = New System.Drawing.Size(144, 23)
        Me.LblGrpYourStat1a.TabIndex = 0
        Me.LblGrpYourStat1a.Text = "LblGrpYourStat1"
        Me.LblGrpYourStat1a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblStatus
        '
        Me.LblStatus.BackColor = System.Drawing.Color.Transparent
        Me.LblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.Location = New System.Drawing.Point(0, 395)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(640, 16)
        Me.LblStatus.TabIndex = 22
        Me.LblStatus.Text = "Status"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.LblStatus, "Your average unweighted mark")
        '
        'ChkMainUnlock
        '
        Me.ChkMainUnlock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkMainUnlock.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkMainUnlock.BackColor = System.Drawing.Color.Transparent
        Me.ChkMainUnlock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkMainUnlock.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMainUnlock.Location = New System.Drawing.Point(592, 56)
        Me.ChkMainUnlock.Name = "ChkMainUnlock"
        Me.ChkMainUnlock.Size = New System.Drawing.Size(40, 40)
        Me.ChkMainUnlock.TabIndex = 1
        Me.ChkMainUnlock.Text = "&s"
        Me.ChkMainUnlock.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.ChkMainUnlock, "Switch between EDIT and LOCKED modes. (Shortcut Alt-S)")
        '
        'GrpClassStat
        '
        Me.GrpClassStat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GrpClassStat.BackgroundImage = CType(resources.GetObject("GrpClassStat.BackgroundImage"), System.Drawing.Bitmap)
        Me.GrpClassStat.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblGrpClassStat3b, Me.LblGrpClassStat4b, Me.LblGrpClassStat2b, Me.LblGrpClassStat1b, Me.LblGrpClassStat3a, Me.LblGrpClassStat4a, Me.LblGrpClassStat2a, Me.LblGrpClassStat1a})
        Me.GrpClassStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpClassStat.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GrpClassStat.Location = New System.Drawing.Point(296, 261)
        Me.GrpClassStat.Name = "GrpClassStat"
        Me.GrpClassStat.Size = New System.Drawing.Size(272, 128)
        Me.GrpClassStat.TabIndex = 25
        Me.GrpClassStat.TabStop = False
        Me.GrpClassStat.Text = "GrpClassStat"
        Me.ToolTip.SetToolTip(Me.GrpClassStat, "Class's overall or course statistics are displayed here.")
        '
        'LblGrpClassStat3b
        '
        Me.LblGrpClassStat3b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat3b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat3b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat3b.Location = New System.Drawing.Point(192, 72)
        Me.LblGrpClassStat3b.Name = "LblGrpClassStat3b"
        Me.LblGrpClassStat3b.Size = New System.Drawing.Size(72, 23)
        Me.LblGrpClassStat3b.TabIndex = 11
        Me.LblGrpClassStat3b.Text = "LblGrpYourStat3"
        Me.LblGrpClassStat3b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpClassStat4b
        '
        Me.LblGrpClassStat4b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat4b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat4b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat4b.Location = New System.Drawing.Point(192, 96)
        Me.LblGrpClassStat4b.Name = "LblGrpClassStat4b"
        Me.LblGrpClassStat4b.Size = New System.Drawing.Size(72, 23)
        Me.LblGrpClassStat4b.TabIndex = 10
        Me.LblGrpClassStat4b.Text = "LblGrpYourStat4"
        Me.LblGrpClassStat4b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpClassStat2b
        '
        Me.LblGrpClassStat2b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat2b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat2b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat2b.Location = New System.Drawing.Point(192, 48)
        Me.LblGrpClassStat2b.Name = "LblGrpClassStat2b"
        Me.LblGrpClassStat2b.Size = New System.Drawing.Size(72, 24)
        Me.LblGrpClassStat2b.TabIndex = 9
        Me.LblGrpClassStat2b.Text = "LblGrpYourStat2"
        Me.LblGrpClassStat2b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpClassStat1b
        '
        Me.LblGrpClassStat1b.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat1b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat1b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat1b.Location = New System.Drawing.Point(192, 24)
        Me.LblGrpClassStat1b.Name = "LblGrpClassStat1b"
        Me.LblGrpClassStat1b.Size = New System.Drawing.Size(72, 23)
        Me.LblGrpClassStat1b.TabIndex = 8
        Me.LblGrpClassStat1b.Text = "LblGrpYourStat1"
        Me.LblGrpClassStat1b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpClassStat3a
        '
        Me.LblGrpClassStat3a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat3a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat3a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat3a.Location = New System.Drawing.Point(8, 72)
        Me.LblGrpClassStat3a.Name = "LblGrpClassStat3a"
        Me.LblGrpClassStat3a.Size = New System.Drawing.Size(184, 23)
        Me.LblGrpClassStat3a.TabIndex = 7
        Me.LblGrpClassStat3a.Text = "LblGrpClassStat3"
        Me.LblGrpClassStat3a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpClassStat4a
        '
        Me.LblGrpClassStat4a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat4a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat4a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat4a.Location = New System.Drawing.Point(8, 96)
        Me.LblGrpClassStat4a.Name = "LblGrpClassStat4a"
        Me.LblGrpClassStat4a.Size = New System.Drawing.Size(184, 23)
        Me.LblGrpClassStat4a.TabIndex = 6
        Me.LblGrpClassStat4a.Text = "LblGrpClassStat4"
        Me.LblGrpClassStat4a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpClassStat2a
        '
        Me.LblGrpClassStat2a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat2a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat2a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat2a.Location = New System.Drawing.Point(8, 48)
        Me.LblGrpClassStat2a.Name = "LblGrpClassStat2a"
        Me.LblGrpClassStat2a.Size = New System.Drawing.Size(184, 24)
        Me.LblGrpClassStat2a.TabIndex = 5
        Me.LblGrpClassStat2a.Text = "LblGrpClassStat2"
        Me.LblGrpClassStat2a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblGrpClassStat1a
        '
        Me.LblGrpClassStat1a.BackColor = System.Drawing.Color.Transparent
        Me.LblGrpClassStat1a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGrpClassStat1a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblGrpClassStat1a.Location = New System.Drawing.Point(8, 24)
        Me.LblGrpClassStat1a.Name = "LblGrpClassStat1a"
        Me.LblGrpClassStat1a.Size = New System.Drawing.Size(184, 23)
        Me.LblGrpClassStat1a.TabIndex = 4
        Me.LblGrpClassStat1a.Text = "LblGrpClassStat1"
        Me.LblGrpClassStat1a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnBackMain
        '
        Me.BtnBackMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBackMain.BackColor = System.Drawing.Color.Transparent
        Me.BtnBackMain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBackMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBackMain.Image = CType(resources.GetObject("BtnBackMain.Image"), System.Drawing.Bitmap)
        Me.BtnBackMain.Location = New System.Drawing.Point(592, 8)
        Me.BtnBackMain.Name = "BtnBackMain"
        Me.BtnBackMain.Size = New System.Drawing.Size(40, 40)
        Me.BtnBackMain.TabIndex = 0
        Me.BtnBackMain.Text = "&r"
        Me.BtnBackMain.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ToolTip.SetToolTip(Me.BtnBackMain, "Return to report card. (Shortcut Alt-R)")
        '
        'BtnToCourse
        '
        Me.BtnToCourse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnToCourse.BackColor = System.Drawing.Color.Transparent
        Me.BtnToCourse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnToCourse.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnToCourse.ForeColor = System.Drawing.Color.Black
        Me.BtnToCourse.Image = CType(resources.GetObject("BtnToCourse.Image"), System.Drawing.Bitmap)
        Me.BtnToCourse.Location = New System.Drawing.Point(592, 8)
        Me.BtnToCourse.Name = "BtnToCourse"
        Me.BtnToCourse.Size = New System.Drawing.Size(40, 40)
        Me.BtnToCourse.TabIndex = 0
        Me.BtnToCourse.Text = "&c"
        Me.BtnToCourse.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.BtnToCourse, "Go to selected course's records. A selected course has an arrow to the left of it" & _
        " (Shortcut Alt-C or click on course code)")
        '
        'BtnHelp
        '
        Me.BtnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelp.BackColor = System.Drawing.Color.Transparent
        Me.BtnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Bitmap)
        Me.BtnHelp.Location = New System.Drawing.Point(592, 365)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(40, 40)
        Me.BtnHelp.TabIndex = 4
        Me.BtnHelp.Text = "&h"
        Me.BtnHelp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.BtnHelp, "View Help File (Shortcut Alt-H)")
        '
        'BtnForecast
        '
        Me.BtnForecast.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnForecast.BackColor = System.Drawing.Color.Transparent
        Me.BtnForecast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnForecast.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnForecast.Image = CType(resources.GetObject("BtnForecast.Image"), System.Drawing.Bitmap)
        Me.BtnForecast.Location = New System.Drawing.Point(592, 56)
        Me.BtnForecast.Name = "BtnForecast"
        Me.BtnForecast.Size = New System.Drawing.Size(40, 40)
        Me.BtnForecast.TabIndex = 1
        Me.BtnForecast.Text = "&f"
        Me.BtnForecast.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.BtnForecast, "Forecast your course mark after a future assignment/test. (Shortcut Alt-F)")
        '
        'BtnTarget
        '
        Me.BtnTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnTarget.BackColor = System.Drawing.Color.Transparent
        Me.BtnTarget.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTarget.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnTarget.Image = CType(resources.GetObject("BtnTarget.Image"), System.Drawing.Bitmap)
        Me.BtnTarget.Location = New System.Drawing.Point(592, 104)
        Me.BtnTarget.Name = "BtnTarget"
        Me.BtnTarget.Size = New System.Drawing.Size(40, 40)
        Me.BtnTarget.TabIndex = 2
        Me.BtnTarget.Text = "&t"
        Me.BtnTarget.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.BtnTarget, "Calculates the mark you need to attain a target course mark. (Shortcut Alt-T)")
        '
        'ChkAlwaysTop
        '
        Me.ChkAlwaysTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkAlwaysTop.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkAlwaysTop.BackColor = System.Drawing.Color.Transparent
        Me.ChkAlwaysTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkAlwaysTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAlwaysTop.Image = CType(resources.GetObject("ChkAlwaysTop.Image"), System.Drawing.Bitmap)
        Me.ChkAlwaysTop.Location = New System.Drawing.Point(592, 317)
        Me.ChkAlwaysTop.Name = "ChkAlwaysTop"
        Me.ChkAlwaysTop.Size = New System.Drawing.Size(40, 40)
        Me.ChkAlwaysTop.TabIndex = 3
        Me.ChkAlwaysTop.Text = "&a"
        Me.ChkAlwaysTop.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip.SetToolTip(Me.ChkAlwaysTop, "Toggle Always-On-Top (Shortcut Alt-A)")
        Me.ChkAlwaysTop.Visible = False
        '
        'BtnArchive
        '
        Me.BtnArchive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnArchive.BackColor = System.Drawing.Color.Transparent
        Me.BtnArchive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnArchive.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnArchive.Image = CType(resources.GetObject("BtnArchive.Image"), System.Drawing.Bitmap)
        Me.BtnArchive.Location = New System.Drawing.Point(592, 104)
        Me.BtnArchive.Name = "BtnArchive"
        Me.BtnArchive.Size = New System.Drawing.Size(40, 40)
        Me.BtnArchive.TabIndex = 2
        Me.BtnArchive.Text = "&v"
        Me.BtnArchive.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.BtnArchive, "Archive your records by moving all current records to 'Archive' folder. (Shortcut" & _
        " Alt-V)")
        '
        'Timer
        '
        Me.Timer.Enabled = True
        Me.Timer.Interval = 5000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(592, 152)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 48)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Button1"
        Me.Button1.Visible = False
        '
        'MelteTec
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(1, 3)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Bitmap)
        Me.ClientSize = New System.Drawing.Size(640, 411)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.BtnArchive, Me.ChkAlwaysTop, Me.BtnTarget, Me.BtnForecast, Me.BtnHelp, Me.BtnToCourse, Me.BtnBackMain, Me.GrpClassStat, Me.ChkMainUnlock, Me.LblStatus, Me.GrpYourStat})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(200, 300)
        Me.Name = "MelteTec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MelteTec"
        Me.GrpYourStat.ResumeLayout(False)
        Me.GrpClassStat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChkMainUnlock As System.Windows.Forms.CheckBox
    Friend WithEvents GrpYourStat As System.Windows.Forms.GroupBox
    Friend WithEvents GrpClassStat As System.Windows.Forms.GroupBox
    Friend WithEvents LblGrpYourStat3a As System.Windows.Forms.Label
    Friend WithEvents LblGrpYourStat4a As System.Windows.Forms.Label
    Friend WithEvents LblGrpYourStat2a As System.Windows.Forms.Label
    Friend WithEvents LblGrpYourStat1a As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat4a As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat3a As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat2a As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat1a As System.Windows.Forms.Label
    Friend WithEvents LblGrpYourStat3b As System.Windows.Forms.Label
    Friend WithEvents LblGrpYourStat4b As System.Windows.Forms.Label
    Friend WithEvents LblGrpYourStat2b As System.Windows.Forms.Label
    Friend WithEvents LblGrpYourStat1b As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat3b As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat4b As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat2b As System.Windows.Forms.Label
    Friend WithEvents LblGrpClassStat1b As System.Windows.Forms.Label
    Friend WithEvents BtnBackMain As System.Windows.Forms.Button
    Friend WithEvents BtnToCourse As System.Windows.Forms.Button
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents BtnForecast As System.Windows.Forms.Button
    Friend WithEvents BtnTarget As System.Windows.Forms.Button
    Friend WithEvents ChkAlwaysTop As System.Windows.Forms.CheckBox
    Friend WithEvents BtnArchive As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
