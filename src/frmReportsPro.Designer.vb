<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportsPro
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportsPro))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblPractice = New System.Windows.Forms.Label()
        Me.lblReport = New System.Windows.Forms.Label()
        Me.cboPractice = New System.Windows.Forms.ComboBox()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.tabsReportsPro = New System.Windows.Forms.TabControl()
        Me.tabPractices = New System.Windows.Forms.TabPage()
        Me.cmdNoneDatabases = New System.Windows.Forms.Button()
        Me.cmdAllDatabases = New System.Windows.Forms.Button()
        Me.lstPractices = New System.Windows.Forms.CheckedListBox()
        Me.tabOptions = New System.Windows.Forms.TabPage()
        Me.flxOptions = New System.Windows.Forms.DataGridView()
        Me.tabRanges = New System.Windows.Forms.TabPage()
        Me.pnlCalendar = New System.Windows.Forms.Panel()
        Me.cal = New System.Windows.Forms.MonthCalendar()
        Me.flxRanges = New System.Windows.Forms.DataGridView()
        Me.colSpace1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLeft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLookup1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colMiddle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLookup2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.tmrSetReport = New System.Windows.Forms.Timer(Me.components)
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.cdlSaveExcelAs = New System.Windows.Forms.SaveFileDialog()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.cmdCSV = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReportAdmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRemoteAssistance = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSaveAs = New System.Windows.Forms.Button()
        Me.cmdSaveRanges = New System.Windows.Forms.Button()
        Me.cmdLoadRanges = New System.Windows.Forms.Button()
        Me.pnlSetup = New System.Windows.Forms.Panel()
        Me.lblProgbar = New System.Windows.Forms.Label()
        Me.lstStatus = New System.Windows.Forms.ListBox()
        Me.progBar = New System.Windows.Forms.ProgressBar()
        Me.lblPleaseWait = New System.Windows.Forms.Label()
        Me.cdlSave = New System.Windows.Forms.SaveFileDialog()
        Me.cdlSaveCSVAs = New System.Windows.Forms.SaveFileDialog()
        Me.tabsReportsPro.SuspendLayout()
        Me.tabPractices.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        CType(Me.flxOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRanges.SuspendLayout()
        Me.pnlCalendar.SuspendLayout()
        CType(Me.flxRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPractice
        '
        Me.lblPractice.AutoSize = True
        Me.lblPractice.Location = New System.Drawing.Point(16, 57)
        Me.lblPractice.Name = "lblPractice"
        Me.lblPractice.Size = New System.Drawing.Size(75, 13)
        Me.lblPractice.TabIndex = 0
        Me.lblPractice.Text = "Lytec Practice"
        '
        'lblReport
        '
        Me.lblReport.AutoSize = True
        Me.lblReport.Location = New System.Drawing.Point(16, 31)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(39, 13)
        Me.lblReport.TabIndex = 1
        Me.lblReport.Text = "Report"
        '
        'cboPractice
        '
        Me.cboPractice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPractice.FormattingEnabled = True
        Me.cboPractice.Location = New System.Drawing.Point(134, 54)
        Me.cboPractice.Name = "cboPractice"
        Me.cboPractice.Size = New System.Drawing.Size(327, 21)
        Me.cboPractice.TabIndex = 2
        '
        'cboReport
        '
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.FormattingEnabled = True
        Me.cboReport.Location = New System.Drawing.Point(134, 28)
        Me.cboReport.Name = "cboReport"
        Me.cboReport.Size = New System.Drawing.Size(327, 21)
        Me.cboReport.TabIndex = 3
        '
        'tabsReportsPro
        '
        Me.tabsReportsPro.Controls.Add(Me.tabPractices)
        Me.tabsReportsPro.Controls.Add(Me.tabOptions)
        Me.tabsReportsPro.Controls.Add(Me.tabRanges)
        Me.tabsReportsPro.Location = New System.Drawing.Point(11, 78)
        Me.tabsReportsPro.Name = "tabsReportsPro"
        Me.tabsReportsPro.SelectedIndex = 0
        Me.tabsReportsPro.Size = New System.Drawing.Size(450, 358)
        Me.tabsReportsPro.TabIndex = 4
        '
        'tabPractices
        '
        Me.tabPractices.Controls.Add(Me.cmdNoneDatabases)
        Me.tabPractices.Controls.Add(Me.cmdAllDatabases)
        Me.tabPractices.Controls.Add(Me.lstPractices)
        Me.tabPractices.Location = New System.Drawing.Point(4, 22)
        Me.tabPractices.Name = "tabPractices"
        Me.tabPractices.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPractices.Size = New System.Drawing.Size(442, 332)
        Me.tabPractices.TabIndex = 2
        Me.tabPractices.Text = "Practices"
        Me.tabPractices.UseVisualStyleBackColor = True
        '
        'cmdNoneDatabases
        '
        Me.cmdNoneDatabases.Location = New System.Drawing.Point(30, 304)
        Me.cmdNoneDatabases.Name = "cmdNoneDatabases"
        Me.cmdNoneDatabases.Size = New System.Drawing.Size(110, 22)
        Me.cmdNoneDatabases.TabIndex = 8
        Me.cmdNoneDatabases.Text = "&None"
        Me.cmdNoneDatabases.UseVisualStyleBackColor = True
        '
        'cmdAllDatabases
        '
        Me.cmdAllDatabases.Location = New System.Drawing.Point(300, 304)
        Me.cmdAllDatabases.Name = "cmdAllDatabases"
        Me.cmdAllDatabases.Size = New System.Drawing.Size(110, 22)
        Me.cmdAllDatabases.TabIndex = 7
        Me.cmdAllDatabases.Text = "&All"
        Me.cmdAllDatabases.UseVisualStyleBackColor = True
        '
        'lstPractices
        '
        Me.lstPractices.CheckOnClick = True
        Me.lstPractices.FormattingEnabled = True
        Me.lstPractices.Location = New System.Drawing.Point(30, 22)
        Me.lstPractices.Name = "lstPractices"
        Me.lstPractices.Size = New System.Drawing.Size(380, 274)
        Me.lstPractices.TabIndex = 5
        '
        'tabOptions
        '
        Me.tabOptions.AutoScroll = True
        Me.tabOptions.BackColor = System.Drawing.Color.Transparent
        Me.tabOptions.Controls.Add(Me.flxOptions)
        Me.tabOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOptions.Size = New System.Drawing.Size(442, 332)
        Me.tabOptions.TabIndex = 0
        Me.tabOptions.Text = "Options"
        Me.tabOptions.UseVisualStyleBackColor = True
        '
        'flxOptions
        '
        Me.flxOptions.AllowUserToAddRows = False
        Me.flxOptions.AllowUserToDeleteRows = False
        Me.flxOptions.BackgroundColor = System.Drawing.SystemColors.Control
        Me.flxOptions.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxOptions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.flxOptions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.flxOptions.DefaultCellStyle = DataGridViewCellStyle12
        Me.flxOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flxOptions.Location = New System.Drawing.Point(3, 3)
        Me.flxOptions.Name = "flxOptions"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxOptions.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.flxOptions.Size = New System.Drawing.Size(436, 326)
        Me.flxOptions.TabIndex = 0
        '
        'tabRanges
        '
        Me.tabRanges.AutoScroll = True
        Me.tabRanges.BackColor = System.Drawing.Color.Transparent
        Me.tabRanges.Controls.Add(Me.pnlCalendar)
        Me.tabRanges.Location = New System.Drawing.Point(4, 22)
        Me.tabRanges.Name = "tabRanges"
        Me.tabRanges.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRanges.Size = New System.Drawing.Size(442, 332)
        Me.tabRanges.TabIndex = 1
        Me.tabRanges.Text = "Ranges"
        '
        'pnlCalendar
        '
        Me.pnlCalendar.Controls.Add(Me.cal)
        Me.pnlCalendar.Location = New System.Drawing.Point(-1333, 68)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Size = New System.Drawing.Size(227, 161)
        Me.pnlCalendar.TabIndex = 10
        '
        'cal
        '
        Me.cal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cal.Location = New System.Drawing.Point(0, 0)
        Me.cal.MaxDate = New Date(3000, 12, 31, 0, 0, 0, 0)
        Me.cal.MaxSelectionCount = 1
        Me.cal.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.cal.Name = "cal"
        Me.cal.TabIndex = 0
        Me.cal.TabStop = False
        '
        'flxRanges
        '
        Me.flxRanges.AllowUserToAddRows = False
        Me.flxRanges.AllowUserToDeleteRows = False
        Me.flxRanges.AllowUserToResizeColumns = False
        Me.flxRanges.AllowUserToResizeRows = False
        Me.flxRanges.BackgroundColor = System.Drawing.SystemColors.Control
        Me.flxRanges.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.flxRanges.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.flxRanges.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxRanges.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.flxRanges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flxRanges.ColumnHeadersVisible = False
        Me.flxOptions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSpace1, Me.colLeft, Me.colLookup1, Me.colMiddle, Me.colRight, Me.colLookup2})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.flxRanges.DefaultCellStyle = DataGridViewCellStyle22
        Me.flxRanges.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.flxRanges.Location = New System.Drawing.Point(584, 411)
        Me.flxRanges.MultiSelect = False
        Me.flxRanges.Name = "flxRanges"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxRanges.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.flxRanges.RowHeadersVisible = False
        Me.flxRanges.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.flxRanges.ShowEditingIcon = False
        Me.flxRanges.Size = New System.Drawing.Size(27, 25)
        Me.flxRanges.TabIndex = 0
        '
        'colSpace1
        '
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.NullValue = "Null"
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.Black
        Me.colSpace1.DefaultCellStyle = DataGridViewCellStyle29
        Me.colSpace1.HeaderText = ""
        Me.colSpace1.Name = "colSpace1"
        Me.colSpace1.ReadOnly = True
        Me.colSpace1.Width = 130
        '
        'colLeft
        '
        DataGridViewCellStyle30.NullValue = Nothing
        Me.colLeft.DefaultCellStyle = DataGridViewCellStyle30
        Me.colLeft.HeaderText = ""
        Me.colLeft.Name = "colLeft"
        '
        'colLookup1
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.NullValue = CType(resources.GetObject("DataGridViewCellStyle7.NullValue"), Object)
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.colLookup1.DefaultCellStyle = DataGridViewCellStyle28
        Me.colLookup1.HeaderText = ""
        Me.colLookup1.Name = "colLookup1"
        Me.colLookup1.Width = 25
        '
        'colMiddle
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.colMiddle.DefaultCellStyle = DataGridViewCellStyle16
        Me.colMiddle.HeaderText = ""
        Me.colMiddle.Name = "colMiddle"
        Me.colMiddle.ReadOnly = True
        Me.colMiddle.Width = 30
        '
        'colRight
        '
        Me.colRight.HeaderText = ""
        Me.colRight.Name = "colRight"
        '
        'colLookup2
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.NullValue = CType(resources.GetObject("DataGridViewCellStyle9.NullValue"), Object)
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.colLookup2.DefaultCellStyle = DataGridViewCellStyle26
        Me.colLookup2.HeaderText = ""
        Me.colLookup2.Name = "colLookup2"
        Me.colLookup2.Width = 25
        '
        'cmdPrint
        '
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.Location = New System.Drawing.Point(484, 27)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(118, 29)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdPreview
        '
        Me.cmdPreview.Enabled = False
        Me.cmdPreview.Location = New System.Drawing.Point(484, 62)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(118, 29)
        Me.cmdPreview.TabIndex = 6
        Me.cmdPreview.Text = "P&review"
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(484, 165)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(118, 29)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'tmrSetReport
        '
        Me.tmrSetReport.Interval = 10
        '
        'cmdExcel
        '
        Me.cmdExcel.Location = New System.Drawing.Point(484, 95)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(118, 29)
        Me.cmdExcel.TabIndex = 8
        Me.cmdExcel.Text = "E&xcel"
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'cdlSaveExcelAs
        '
        Me.cdlSaveExcelAs.DefaultExt = "*.xls"
        Me.cdlSaveExcelAs.Filter = "Excel Files (*.xls)|*.xls| All Files (*.*) |*.*"
        Me.cdlSaveExcelAs.Title = "Please specify where you would like your excel file"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.cmdCSV)
        Me.pnlMain.Controls.Add(Me.ToolStrip1)
        Me.pnlMain.Controls.Add(Me.cmdSaveAs)
        Me.pnlMain.Controls.Add(Me.cmdSaveRanges)
        Me.pnlMain.Controls.Add(Me.cmdLoadRanges)
        Me.pnlMain.Controls.Add(Me.cboReport)
        Me.pnlMain.Controls.Add(Me.lblPractice)
        Me.pnlMain.Controls.Add(Me.cmdExcel)
        Me.pnlMain.Controls.Add(Me.lblReport)
        Me.pnlMain.Controls.Add(Me.cmdCancel)
        Me.pnlMain.Controls.Add(Me.cboPractice)
        Me.pnlMain.Controls.Add(Me.flxRanges)
        Me.pnlMain.Controls.Add(Me.tabsReportsPro)
        Me.pnlMain.Controls.Add(Me.cmdPreview)
        Me.pnlMain.Controls.Add(Me.cmdPrint)
        Me.pnlMain.Location = New System.Drawing.Point(1, 5)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(613, 447)
        Me.pnlMain.TabIndex = 10
        '
        'cmdCSV
        '
        Me.cmdCSV.Location = New System.Drawing.Point(484, 130)
        Me.cmdCSV.Name = "cmdCSV"
        Me.cmdCSV.Size = New System.Drawing.Size(118, 29)
        Me.cmdCSV.TabIndex = 17
        Me.cmdCSV.Text = "C&SV"
        Me.cmdCSV.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOptions})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(613, 25)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdOptions
        '
        Me.cmdOptions.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemoteAssistance, Me.ToolStripMenuItem1, Me.mnuChangePassword, Me.mnuUsers, Me.mnuUserGroups, Me.ToolStripMenuItem2, Me.mnuReportAdmin})
        Me.cmdOptions.Image = My.Resources.Resources.cog
        Me.cmdOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(29, 22)
        Me.cmdOptions.Text = "Settings"
        '
        'mnuChangePassword
        '
        Me.mnuChangePassword.Image = My.Resources.Resources.change_password
        Me.mnuChangePassword.Name = "mnuChangePassword"
        Me.mnuChangePassword.Size = New System.Drawing.Size(191, 22)
        Me.mnuChangePassword.Text = "Change Password"
        '
        'mnuUsers
        '
        Me.mnuUsers.Image = My.Resources.Resources.user_32x32
        Me.mnuUsers.Name = "mnuUsers"
        Me.mnuUsers.Size = New System.Drawing.Size(191, 22)
        Me.mnuUsers.Text = "Users"
        '
        'mnuUserGroups
        '
        Me.mnuUserGroups.Image = My.Resources.Resources.user_group
        Me.mnuUserGroups.Name = "mnuUserGroups"
        Me.mnuUserGroups.Size = New System.Drawing.Size(191, 22)
        Me.mnuUserGroups.Text = "User Types"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(188, 6)
        '
        'mnuReportAdmin
        '
        Me.mnuReportAdmin.Image = My.Resources.Resources.ReportsPro
        Me.mnuReportAdmin.Name = "mnuReportAdmin"
        Me.mnuReportAdmin.Size = New System.Drawing.Size(191, 22)
        Me.mnuReportAdmin.Text = "Report Administration"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 6)
        '
        'mnuRemoteAssistance
        '
        Me.mnuRemoteAssistance.Name = "mnuRemoteAssistance"
        Me.mnuRemoteAssistance.Size = New System.Drawing.Size(191, 22)
        Me.mnuRemoteAssistance.Text = "Remote Assistance"
        '
        'cmdSaveAs
        '
        Me.cmdSaveAs.BackgroundImage = My.Resources.Resources.save_as
        Me.cmdSaveAs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSaveAs.Location = New System.Drawing.Point(568, 253)
        Me.cmdSaveAs.Name = "cmdSaveAs"
        Me.cmdSaveAs.Size = New System.Drawing.Size(36, 42)
        Me.cmdSaveAs.TabIndex = 12
        Me.cmdSaveAs.UseVisualStyleBackColor = True
        Me.cmdSaveAs.Visible = False
        '
        'cmdSaveRanges
        '
        Me.cmdSaveRanges.BackgroundImage = My.Resources.Resources.Save
        Me.cmdSaveRanges.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSaveRanges.Location = New System.Drawing.Point(566, 349)
        Me.cmdSaveRanges.Name = "cmdSaveRanges"
        Me.cmdSaveRanges.Size = New System.Drawing.Size(36, 42)
        Me.cmdSaveRanges.TabIndex = 11
        Me.cmdSaveRanges.UseVisualStyleBackColor = True
        Me.cmdSaveRanges.Visible = False
        '
        'cmdLoadRanges
        '
        Me.cmdLoadRanges.BackgroundImage = My.Resources.Resources.Load
        Me.cmdLoadRanges.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdLoadRanges.Location = New System.Drawing.Point(568, 301)
        Me.cmdLoadRanges.Name = "cmdLoadRanges"
        Me.cmdLoadRanges.Size = New System.Drawing.Size(36, 42)
        Me.cmdLoadRanges.TabIndex = 10
        Me.cmdLoadRanges.UseVisualStyleBackColor = True
        Me.cmdLoadRanges.Visible = False
        '
        'pnlSetup
        '
        Me.pnlSetup.Controls.Add(Me.lblProgbar)
        Me.pnlSetup.Controls.Add(Me.lstStatus)
        Me.pnlSetup.Controls.Add(Me.progBar)
        Me.pnlSetup.Controls.Add(Me.lblPleaseWait)
        Me.pnlSetup.Location = New System.Drawing.Point(-1333, 5)
        Me.pnlSetup.Name = "pnlSetup"
        Me.pnlSetup.Size = New System.Drawing.Size(613, 447)
        Me.pnlSetup.TabIndex = 11
        '
        'lblProgbar
        '
        Me.lblProgbar.AutoSize = True
        Me.lblProgbar.Location = New System.Drawing.Point(52, 306)
        Me.lblProgbar.Name = "lblProgbar"
        Me.lblProgbar.Size = New System.Drawing.Size(98, 13)
        Me.lblProgbar.TabIndex = 3
        Me.lblProgbar.Text = "Now Working On..."
        '
        'lstStatus
        '
        Me.lstStatus.FormattingEnabled = True
        Me.lstStatus.Location = New System.Drawing.Point(50, 114)
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.Size = New System.Drawing.Size(507, 186)
        Me.lstStatus.TabIndex = 2
        '
        'progBar
        '
        Me.progBar.Location = New System.Drawing.Point(50, 330)
        Me.progBar.Name = "progBar"
        Me.progBar.Size = New System.Drawing.Size(507, 43)
        Me.progBar.TabIndex = 1
        '
        'lblPleaseWait
        '
        Me.lblPleaseWait.AutoSize = True
        Me.lblPleaseWait.Location = New System.Drawing.Point(24, 23)
        Me.lblPleaseWait.Name = "lblPleaseWait"
        Me.lblPleaseWait.Size = New System.Drawing.Size(382, 13)
        Me.lblPleaseWait.TabIndex = 0
        Me.lblPleaseWait.Text = "Please wait a moment while we initialize a new database for this SQL instance..."
        '
        'cdlSave
        '
        Me.cdlSave.DefaultExt = "dat"
        Me.cdlSave.Title = "Choose a file name to save report files to"
        '
        'cdlSaveCSVAs
        '
        Me.cdlSaveCSVAs.DefaultExt = "*.csv"
        Me.cdlSaveCSVAs.Filter = "Comma Separated Variable Files (*.csv)|*.csv| All Files (*.*) |*.*"
        Me.cdlSaveCSVAs.Title = "Please specify where you would like your csv file"
        '
        'frmReportsPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(617, 456)
        Me.Controls.Add(Me.pnlSetup)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmReportsPro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reports Pro For Lytec"
        Me.tabsReportsPro.ResumeLayout(False)
        Me.tabPractices.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        CType(Me.flxOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRanges.ResumeLayout(False)
        Me.pnlCalendar.ResumeLayout(False)
        CType(Me.flxRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlSetup.ResumeLayout(False)
        Me.pnlSetup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents cmdNoneDatabases As System.Windows.Forms.Button
    Friend WithEvents cmdAllDatabases As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmdCSV As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdOptions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuChangePassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUserGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuReportAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRemoteAssistance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSaveAs As System.Windows.Forms.Button
    Friend WithEvents cmdSaveRanges As System.Windows.Forms.Button
    Friend WithEvents cmdLoadRanges As System.Windows.Forms.Button
    Friend WithEvents pnlSetup As System.Windows.Forms.Panel
    Friend WithEvents lblProgbar As System.Windows.Forms.Label
    Friend WithEvents lstStatus As System.Windows.Forms.ListBox
    Friend WithEvents progBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPleaseWait As System.Windows.Forms.Label
    Friend WithEvents cdlSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cdlSaveCSVAs As System.Windows.Forms.SaveFileDialog
End Class
