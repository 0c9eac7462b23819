<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportsProAdmin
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportsProAdmin))
        Me.tmrGo = New System.Windows.Forms.Timer(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtReportName = New System.Windows.Forms.TextBox()
        Me.txtReportID = New System.Windows.Forms.TextBox()
        Me.cmdLookup = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdLast = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmdFirst = New System.Windows.Forms.Button()
        Me.tabsReport = New System.Windows.Forms.TabControl()
        Me.tabDataSource = New System.Windows.Forms.TabPage()
        Me.gbSQLQuery = New System.Windows.Forms.GroupBox()
        Me.txtSQL = New System.Windows.Forms.RichTextBox()
        Me.tbrLockSQL = New System.Windows.Forms.ToolStrip()
        Me.cmdLock = New System.Windows.Forms.ToolStripButton()
        Me.cmdCopyQuery = New System.Windows.Forms.ToolStripButton()
        Me.cboPractice = New System.Windows.Forms.ComboBox()
        Me.lblExamplePractice = New System.Windows.Forms.Label()
        Me.lblNumberOfTables = New System.Windows.Forms.Label()
        Me.cboTablesReferenced = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdTestSQL = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optMultipractice = New System.Windows.Forms.RadioButton()
        Me.optOnePractice = New System.Windows.Forms.RadioButton()
        Me.tabViews = New System.Windows.Forms.TabPage()
        Me.gbViewsRequired = New System.Windows.Forms.GroupBox()
        Me.flxViews = New System.Windows.Forms.DataGridView()
        Me.colViewUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colViewName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colViewInstructions = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbrViews = New System.Windows.Forms.ToolStrip()
        Me.cmdAddView = New System.Windows.Forms.ToolStripButton()
        Me.cmdEditView = New System.Windows.Forms.ToolStripButton()
        Me.cmdDeleteView = New System.Windows.Forms.ToolStripButton()
        Me.cmdViewRowUp = New System.Windows.Forms.ToolStripButton()
        Me.cmdViewRowDown = New System.Windows.Forms.ToolStripButton()
        Me.lblViewsAre = New System.Windows.Forms.Label()
        Me.tabRanges = New System.Windows.Forms.TabPage()
        Me.flxRanges = New System.Windows.Forms.DataGridView()
        Me.tbrRanges = New System.Windows.Forms.ToolStrip()
        Me.cmdInsertRow = New System.Windows.Forms.ToolStripButton()
        Me.cmdEditRange = New System.Windows.Forms.ToolStripButton()
        Me.cmdRemoveRow = New System.Windows.Forms.ToolStripButton()
        Me.cmdRowDown = New System.Windows.Forms.ToolStripButton()
        Me.cmdRowUp = New System.Windows.Forms.ToolStripButton()
        Me.tabOutput = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdDeleteCrystal = New System.Windows.Forms.Button()
        Me.cmdCreateXSD = New System.Windows.Forms.Button()
        Me.txtReportFileName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFileSize = New System.Windows.Forms.Label()
        Me.cmdImportReportFile = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdExportReport = New System.Windows.Forms.Button()
        Me.lblModDate = New System.Windows.Forms.Label()
        Me.tabDisplayOrder = New System.Windows.Forms.TabPage()
        Me.flxDisplayOrder = New System.Windows.Forms.DataGridView()
        Me.colOrderReportID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbrDisplayOrder = New System.Windows.Forms.ToolStrip()
        Me.cmdBottom = New System.Windows.Forms.ToolStripButton()
        Me.cmdOrderDown = New System.Windows.Forms.ToolStripButton()
        Me.cmdOrderUp = New System.Windows.Forms.ToolStripButton()
        Me.cmdTop = New System.Windows.Forms.ToolStripButton()
        Me.tabAdvanced = New System.Windows.Forms.TabPage()
        Me.ckDontClean = New System.Windows.Forms.CheckBox()
        Me.cdlOpen = New System.Windows.Forms.OpenFileDialog()
        Me.cdlSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.tmrColorText = New System.Windows.Forms.Timer(Me.components)
        Me.cmdSaveAs = New System.Windows.Forms.Button()
        Me.colRangeUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRangeLabel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRangeType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRangeLookupSQL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRangeField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLeftParameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRightParameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabsReport.SuspendLayout()
        Me.tabDataSource.SuspendLayout()
        Me.gbSQLQuery.SuspendLayout()
        Me.tbrLockSQL.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabViews.SuspendLayout()
        Me.gbViewsRequired.SuspendLayout()
        CType(Me.flxViews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbrViews.SuspendLayout()
        Me.tabRanges.SuspendLayout()
        CType(Me.flxRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbrRanges.SuspendLayout()
        Me.tabOutput.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabDisplayOrder.SuspendLayout()
        CType(Me.flxDisplayOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbrDisplayOrder.SuspendLayout()
        Me.tabAdvanced.SuspendLayout()
        Me.SuspendLayout()
        'tmrGo
        Me.tmrGo.Interval = 10
        'cmdClose
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(466, 429)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 25)
        Me.cmdClose.TabIndex = 269
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        'lblID
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(292, 8)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(0, 13)
        Me.lblID.TabIndex = 272
        Me.lblID.Visible = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 271
        Me.Label2.Text = "Report Name"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 270
        Me.Label1.Text = "Report ID"
        'txtReportName
        Me.txtReportName.Location = New System.Drawing.Point(109, 32)
        Me.txtReportName.MaxLength = 50
        Me.txtReportName.Name = "txtReportName"
        Me.txtReportName.Size = New System.Drawing.Size(336, 20)
        Me.txtReportName.TabIndex = 254
        'txtReportID
        Me.txtReportID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReportID.Location = New System.Drawing.Point(109, 6)
        Me.txtReportID.MaxLength = 10
        Me.txtReportID.Name = "txtReportID"
        Me.txtReportID.Size = New System.Drawing.Size(94, 20)
        Me.txtReportID.TabIndex = 253
        'cmdLookup
        Me.cmdLookup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLookup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLookup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLookup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLookup.Location = New System.Drawing.Point(204, 6)
        Me.cmdLookup.Name = "cmdLookup"
        Me.cmdLookup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLookup.Size = New System.Drawing.Size(24, 20)
        Me.cmdLookup.TabIndex = 255
        Me.cmdLookup.TabStop = False
        Me.cmdLookup.Text = "..."
        Me.cmdLookup.UseVisualStyleBackColor = False
        'cmdDelete
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(466, 121)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 25)
        Me.cmdDelete.TabIndex = 268
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        'cmdSave
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(467, 61)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 25)
        Me.cmdSave.TabIndex = 267
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        'cmdNew
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.Location = New System.Drawing.Point(467, 31)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(90, 25)
        Me.cmdNew.TabIndex = 266
        Me.cmdNew.Text = "&New"
        Me.cmdNew.UseVisualStyleBackColor = True
        'cmdLast
        Me.cmdLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLast.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLast.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLast.Location = New System.Drawing.Point(533, 5)
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLast.Size = New System.Drawing.Size(23, 23)
        Me.cmdLast.TabIndex = 265
        Me.cmdLast.TabStop = False
        Me.cmdLast.Text = ">|"
        Me.cmdLast.UseVisualStyleBackColor = True
        'cmdNext
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(511, 5)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(23, 23)
        Me.cmdNext.TabIndex = 264
        Me.cmdNext.TabStop = False
        Me.cmdNext.Text = ">"
        Me.cmdNext.UseVisualStyleBackColor = True
        'cmdPrev
        Me.cmdPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrev.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrev.Location = New System.Drawing.Point(489, 5)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrev.Size = New System.Drawing.Size(23, 23)
        Me.cmdPrev.TabIndex = 263
        Me.cmdPrev.TabStop = False
        Me.cmdPrev.Text = "<"
        Me.cmdPrev.UseVisualStyleBackColor = True
        'cmdFirst
        Me.cmdFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFirst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFirst.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFirst.Location = New System.Drawing.Point(467, 5)
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFirst.Size = New System.Drawing.Size(23, 23)
        Me.cmdFirst.TabIndex = 262
        Me.cmdFirst.TabStop = False
        Me.cmdFirst.Text = "|<"
        Me.cmdFirst.UseVisualStyleBackColor = True
        'tabsReport
        Me.tabsReport.Controls.Add(Me.tabDataSource)
        Me.tabsReport.Controls.Add(Me.tabViews)
        Me.tabsReport.Controls.Add(Me.tabRanges)
        Me.tabsReport.Controls.Add(Me.tabOutput)
        Me.tabsReport.Controls.Add(Me.tabDisplayOrder)
        Me.tabsReport.Controls.Add(Me.tabAdvanced)
        Me.tabsReport.Location = New System.Drawing.Point(16, 58)
        Me.tabsReport.Name = "tabsReport"
        Me.tabsReport.SelectedIndex = 0
        Me.tabsReport.Size = New System.Drawing.Size(429, 396)
        Me.tabsReport.TabIndex = 273
        'tabDataSource
        Me.tabDataSource.Controls.Add(Me.gbSQLQuery)
        Me.tabDataSource.Controls.Add(Me.cboPractice)
        Me.tabDataSource.Controls.Add(Me.lblExamplePractice)
        Me.tabDataSource.Controls.Add(Me.lblNumberOfTables)
        Me.tabDataSource.Controls.Add(Me.cboTablesReferenced)
        Me.tabDataSource.Controls.Add(Me.Label9)
        Me.tabDataSource.Controls.Add(Me.cmdTestSQL)
        Me.tabDataSource.Controls.Add(Me.GroupBox1)
        Me.tabDataSource.Location = New System.Drawing.Point(4, 22)
        Me.tabDataSource.Name = "tabDataSource"
        Me.tabDataSource.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDataSource.Size = New System.Drawing.Size(421, 370)
        Me.tabDataSource.TabIndex = 0
        Me.tabDataSource.Text = "Data Source"
        Me.tabDataSource.UseVisualStyleBackColor = True
        'gbSQLQuery
        Me.gbSQLQuery.Controls.Add(Me.txtSQL)
        Me.gbSQLQuery.Controls.Add(Me.tbrLockSQL)
        Me.gbSQLQuery.Location = New System.Drawing.Point(12, 103)
        Me.gbSQLQuery.Name = "gbSQLQuery"
        Me.gbSQLQuery.Size = New System.Drawing.Size(393, 234)
        Me.gbSQLQuery.TabIndex = 11
        Me.gbSQLQuery.TabStop = False
        Me.gbSQLQuery.Text = "Specify the SQL query to used to pull the data"
        'txtSQL
        Me.txtSQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSQL.Enabled = False
        Me.txtSQL.Location = New System.Drawing.Point(3, 41)
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.Size = New System.Drawing.Size(387, 190)
        Me.txtSQL.TabIndex = 2
        Me.txtSQL.Text = ""
        'tbrLockSQL
        Me.tbrLockSQL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLock, Me.cmdCopyQuery})
        Me.tbrLockSQL.Location = New System.Drawing.Point(3, 16)
        Me.tbrLockSQL.Name = "tbrLockSQL"
        Me.tbrLockSQL.Size = New System.Drawing.Size(387, 25)
        Me.tbrLockSQL.TabIndex = 3
        Me.tbrLockSQL.Text = "ToolStrip1"
        'cmdLock
        Me.cmdLock.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdLock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdLock.Image = My.Resources.Resources.unlock
        Me.cmdLock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLock.Name = "cmdLock"
        Me.cmdLock.Size = New System.Drawing.Size(23, 22)
        'cmdCopyQuery
        Me.cmdCopyQuery.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdCopyQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdCopyQuery.Image = My.Resources.Resources.copy
        Me.cmdCopyQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCopyQuery.Name = "cmdCopyQuery"
        Me.cmdCopyQuery.Size = New System.Drawing.Size(23, 22)
        Me.cmdCopyQuery.Text = "Copy SQL Query"
        'cboPractice
        Me.cboPractice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPractice.FormattingEnabled = True
        Me.cboPractice.Location = New System.Drawing.Point(110, 10)
        Me.cboPractice.Name = "cboPractice"
        Me.cboPractice.Size = New System.Drawing.Size(296, 21)
        Me.cboPractice.TabIndex = 10
        'lblExamplePractice
        Me.lblExamplePractice.AutoSize = True
        Me.lblExamplePractice.Location = New System.Drawing.Point(17, 13)
        Me.lblExamplePractice.Name = "lblExamplePractice"
        Me.lblExamplePractice.Size = New System.Drawing.Size(89, 13)
        Me.lblExamplePractice.TabIndex = 7
        Me.lblExamplePractice.Text = "Example Practice"
        'lblNumberOfTables
        Me.lblNumberOfTables.BackColor = System.Drawing.Color.Salmon
        Me.lblNumberOfTables.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumberOfTables.Location = New System.Drawing.Point(107, 343)
        Me.lblNumberOfTables.Name = "lblNumberOfTables"
        Me.lblNumberOfTables.Size = New System.Drawing.Size(24, 22)
        Me.lblNumberOfTables.TabIndex = 6
        Me.lblNumberOfTables.Text = "0"
        'cboTablesReferenced
        Me.cboTablesReferenced.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTablesReferenced.FormattingEnabled = True
        Me.cboTablesReferenced.Location = New System.Drawing.Point(133, 343)
        Me.cboTablesReferenced.Name = "cboTablesReferenced"
        Me.cboTablesReferenced.Size = New System.Drawing.Size(183, 21)
        Me.cboTablesReferenced.TabIndex = 5
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 345)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Table(s) Referenced"
        'cmdTestSQL
        Me.cmdTestSQL.Location = New System.Drawing.Point(322, 343)
        Me.cmdTestSQL.Name = "cmdTestSQL"
        Me.cmdTestSQL.Size = New System.Drawing.Size(84, 21)
        Me.cmdTestSQL.TabIndex = 3
        Me.cmdTestSQL.Text = "&Test Query"
        Me.cmdTestSQL.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.optMultipractice)
        Me.GroupBox1.Controls.Add(Me.optOnePractice)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(394, 65)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        'optMultipractice
        Me.optMultipractice.AutoSize = True
        Me.optMultipractice.Location = New System.Drawing.Point(14, 37)
        Me.optMultipractice.Name = "optMultipractice"
        Me.optMultipractice.Size = New System.Drawing.Size(270, 17)
        Me.optMultipractice.TabIndex = 1
        Me.optMultipractice.Text = "Report can access multiple practices simultaneously"
        Me.optMultipractice.UseVisualStyleBackColor = True
        'optOnePractice
        Me.optOnePractice.AutoSize = True
        Me.optOnePractice.Checked = True
        Me.optOnePractice.Location = New System.Drawing.Point(14, 14)
        Me.optOnePractice.Name = "optOnePractice"
        Me.optOnePractice.Size = New System.Drawing.Size(281, 17)
        Me.optOnePractice.TabIndex = 0
        Me.optOnePractice.TabStop = True
        Me.optOnePractice.Text = "Report is run for one practice at a time (recommended)"
        Me.optOnePractice.UseVisualStyleBackColor = True
        'tabViews
        Me.tabViews.Controls.Add(Me.gbViewsRequired)
        Me.tabViews.Controls.Add(Me.lblViewsAre)
        Me.tabViews.Location = New System.Drawing.Point(4, 22)
        Me.tabViews.Name = "tabViews"
        Me.tabViews.Padding = New System.Windows.Forms.Padding(3)
        Me.tabViews.Size = New System.Drawing.Size(421, 370)
        Me.tabViews.TabIndex = 4
        Me.tabViews.Text = "Views"
        Me.tabViews.UseVisualStyleBackColor = True
        'gbViewsRequired
        Me.gbViewsRequired.Controls.Add(Me.flxViews)
        Me.gbViewsRequired.Controls.Add(Me.tbrViews)
        Me.gbViewsRequired.Location = New System.Drawing.Point(9, 43)
        Me.gbViewsRequired.Name = "gbViewsRequired"
        Me.gbViewsRequired.Size = New System.Drawing.Size(405, 321)
        Me.gbViewsRequired.TabIndex = 1
        Me.gbViewsRequired.TabStop = False
        Me.gbViewsRequired.Text = "Views Required to Run this Report"
        'flxViews
        Me.flxViews.AllowUserToAddRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxViews.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.flxViews.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flxViews.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colViewUID, Me.colViewName, Me.colViewInstructions})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.flxViews.DefaultCellStyle = DataGridViewCellStyle2
        Me.flxViews.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flxViews.Location = New System.Drawing.Point(3, 41)
        Me.flxViews.Name = "flxViews"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxViews.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.flxViews.RowHeadersWidth = 25
        Me.flxViews.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.flxViews.Size = New System.Drawing.Size(399, 277)
        Me.flxViews.TabIndex = 252
        'colViewUID
        Me.colViewUID.HeaderText = "UID"
        Me.colViewUID.Name = "colViewUID"
        Me.colViewUID.Visible = False
        'colViewName
        Me.colViewName.HeaderText = "View Name"
        Me.colViewName.Name = "colViewName"
        'colViewInstructions
        Me.colViewInstructions.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colViewInstructions.HeaderText = "Instructions"
        Me.colViewInstructions.Name = "colViewInstructions"
        'tbrViews
        Me.tbrViews.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAddView, Me.cmdEditView, Me.cmdDeleteView, Me.cmdViewRowUp, Me.cmdViewRowDown})
        Me.tbrViews.Location = New System.Drawing.Point(3, 16)
        Me.tbrViews.Name = "tbrViews"
        Me.tbrViews.Size = New System.Drawing.Size(399, 25)
        Me.tbrViews.TabIndex = 251
        'cmdAddView
        Me.cmdAddView.Image = My.Resources.Resources.add
        Me.cmdAddView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAddView.Name = "cmdAddView"
        Me.cmdAddView.Size = New System.Drawing.Size(23, 22)
        Me.cmdAddView.ToolTipText = "Insert Row"
        'cmdEditView
        Me.cmdEditView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdEditView.Image = My.Resources.Resources.Edit_icon
        Me.cmdEditView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEditView.Name = "cmdEditView"
        Me.cmdEditView.Size = New System.Drawing.Size(23, 22)
        Me.cmdEditView.ToolTipText = "Edit Range Details"
        'cmdDeleteView
        Me.cmdDeleteView.Image = My.Resources.Resources.delete
        Me.cmdDeleteView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDeleteView.Name = "cmdDeleteView"
        Me.cmdDeleteView.Size = New System.Drawing.Size(23, 22)
        Me.cmdDeleteView.ToolTipText = "Remove Row"
        'cmdViewRowUp
        Me.cmdViewRowUp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdViewRowUp.Image = My.Resources.Resources.up
        Me.cmdViewRowUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdViewRowUp.Name = "cmdViewRowUp"
        Me.cmdViewRowUp.Size = New System.Drawing.Size(23, 22)
        Me.cmdViewRowUp.ToolTipText = "Move Row Up"
        'cmdViewRowDown
        Me.cmdViewRowDown.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdViewRowDown.Image = My.Resources.Resources.down
        Me.cmdViewRowDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdViewRowDown.Name = "cmdViewRowDown"
        Me.cmdViewRowDown.Size = New System.Drawing.Size(23, 22)
        Me.cmdViewRowDown.ToolTipText = "Move Row Down"
        'lblViewsAre
        Me.lblViewsAre.Location = New System.Drawing.Point(6, 9)
        Me.lblViewsAre.Name = "lblViewsAre"
        Me.lblViewsAre.Size = New System.Drawing.Size(409, 27)
        Me.lblViewsAre.TabIndex = 0
        Me.lblViewsAre.Text = "Views are special queries that are stored on the SQL server. The query you run on " & _
            "the Data Source tab, instead of accessing a table directly, could reference a vi" & _
            "ew."
        'tabRanges
        Me.tabRanges.Controls.Add(Me.flxRanges)
        Me.tabRanges.Controls.Add(Me.tbrRanges)
        Me.tabRanges.Location = New System.Drawing.Point(4, 22)
        Me.tabRanges.Name = "tabRanges"
        Me.tabRanges.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRanges.Size = New System.Drawing.Size(421, 370)
        Me.tabRanges.TabIndex = 2
        Me.tabRanges.Text = "Ranges"
        Me.tabRanges.UseVisualStyleBackColor = True
        'flxRanges
        Me.flxRanges.AllowUserToAddRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxRanges.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.flxRanges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flxRanges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRangeUID, Me.colRangeLabel, Me.colRangeType, Me.colRangeLookupSQL, Me.colRangeField, Me.colLeftParameter, Me.colRightParameter})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.flxRanges.DefaultCellStyle = DataGridViewCellStyle5
        Me.flxRanges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flxRanges.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.flxRanges.Location = New System.Drawing.Point(3, 28)
        Me.flxRanges.Name = "flxRanges"
        Me.flxRanges.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxRanges.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.flxRanges.RowHeadersWidth = 25
        Me.flxRanges.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.flxRanges.Size = New System.Drawing.Size(415, 339)
        Me.flxRanges.TabIndex = 250
        'tbrRanges
        Me.tbrRanges.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdInsertRow, Me.cmdEditRange, Me.cmdRemoveRow, Me.cmdRowDown, Me.cmdRowUp})
        Me.tbrRanges.Location = New System.Drawing.Point(3, 3)
        Me.tbrRanges.Name = "tbrRanges"
        Me.tbrRanges.Size = New System.Drawing.Size(415, 25)
        Me.tbrRanges.TabIndex = 249
        'cmdInsertRow
        Me.cmdInsertRow.Image = My.Resources.Resources.add
        Me.cmdInsertRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInsertRow.Name = "cmdInsertRow"
        Me.cmdInsertRow.Size = New System.Drawing.Size(23, 22)
        Me.cmdInsertRow.ToolTipText = "Insert Row"
        'cmdEditRange
        Me.cmdEditRange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdEditRange.Image = My.Resources.Resources.Edit_icon
        Me.cmdEditRange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEditRange.Name = "cmdEditRange"
        Me.cmdEditRange.Size = New System.Drawing.Size(23, 22)
        Me.cmdEditRange.ToolTipText = "Edit Range Details"
        'cmdRemoveRow
        Me.cmdRemoveRow.Image = My.Resources.Resources.delete
        Me.cmdRemoveRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRemoveRow.Name = "cmdRemoveRow"
        Me.cmdRemoveRow.Size = New System.Drawing.Size(23, 22)
        Me.cmdRemoveRow.ToolTipText = "Remove Row"
        'cmdRowDown
        Me.cmdRowDown.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdRowDown.Image = My.Resources.Resources.down
        Me.cmdRowDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRowDown.Name = "cmdRowDown"
        Me.cmdRowDown.Size = New System.Drawing.Size(23, 22)
        Me.cmdRowDown.ToolTipText = "Move Row Down"
        'cmdRowUp
        Me.cmdRowUp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdRowUp.Image = My.Resources.Resources.up
        Me.cmdRowUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRowUp.Name = "cmdRowUp"
        Me.cmdRowUp.Size = New System.Drawing.Size(23, 22)
        Me.cmdRowUp.ToolTipText = "Move Row Up"
        'tabOutput
        Me.tabOutput.Controls.Add(Me.Label8)
        Me.tabOutput.Controls.Add(Me.GroupBox2)
        Me.tabOutput.Location = New System.Drawing.Point(4, 22)
        Me.tabOutput.Name = "tabOutput"
        Me.tabOutput.Size = New System.Drawing.Size(421, 370)
        Me.tabOutput.TabIndex = 3
        Me.tabOutput.Text = "Crystal Report"
        Me.tabOutput.UseVisualStyleBackColor = True
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(282, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Note: All Reports will be able to Output to Excel by default."
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.cmdDeleteCrystal)
        Me.GroupBox2.Controls.Add(Me.cmdCreateXSD)
        Me.GroupBox2.Controls.Add(Me.txtReportFileName)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lblFileSize)
        Me.GroupBox2.Controls.Add(Me.cmdImportReportFile)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cmdExportReport)
        Me.GroupBox2.Controls.Add(Me.lblModDate)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(391, 310)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output to Crystal Reports (Optional)"
        'cmdDeleteCrystal
        Me.cmdDeleteCrystal.Location = New System.Drawing.Point(112, 172)
        Me.cmdDeleteCrystal.Name = "cmdDeleteCrystal"
        Me.cmdDeleteCrystal.Size = New System.Drawing.Size(222, 21)
        Me.cmdDeleteCrystal.TabIndex = 9
        Me.cmdDeleteCrystal.Text = "Delete Crystal Report"
        Me.cmdDeleteCrystal.UseVisualStyleBackColor = True
        'cmdCreateXSD
        Me.cmdCreateXSD.Enabled = False
        Me.cmdCreateXSD.Location = New System.Drawing.Point(113, 91)
        Me.cmdCreateXSD.Name = "cmdCreateXSD"
        Me.cmdCreateXSD.Size = New System.Drawing.Size(221, 21)
        Me.cmdCreateXSD.TabIndex = 8
        Me.cmdCreateXSD.Text = "&Create Data Source File for Crystal Report"
        Me.cmdCreateXSD.UseVisualStyleBackColor = True
        'txtReportFileName
        Me.txtReportFileName.Location = New System.Drawing.Point(112, 19)
        Me.txtReportFileName.Name = "txtReportFileName"
        Me.txtReportFileName.Size = New System.Drawing.Size(117, 20)
        Me.txtReportFileName.TabIndex = 0
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "File Size"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Report File Name"
        'lblFileSize
        Me.lblFileSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileSize.Location = New System.Drawing.Point(112, 67)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Size = New System.Drawing.Size(117, 20)
        Me.lblFileSize.TabIndex = 6
        'cmdImportReportFile
        Me.cmdImportReportFile.Location = New System.Drawing.Point(113, 118)
        Me.cmdImportReportFile.Name = "cmdImportReportFile"
        Me.cmdImportReportFile.Size = New System.Drawing.Size(221, 21)
        Me.cmdImportReportFile.TabIndex = 2
        Me.cmdImportReportFile.Text = "Import Report into Database"
        Me.cmdImportReportFile.UseVisualStyleBackColor = True
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Modified On"
        'cmdExportReport
        Me.cmdExportReport.Location = New System.Drawing.Point(112, 145)
        Me.cmdExportReport.Name = "cmdExportReport"
        Me.cmdExportReport.Size = New System.Drawing.Size(222, 21)
        Me.cmdExportReport.TabIndex = 3
        Me.cmdExportReport.Text = "Export Report to File"
        Me.cmdExportReport.UseVisualStyleBackColor = True
        'lblModDate
        Me.lblModDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblModDate.Location = New System.Drawing.Point(112, 42)
        Me.lblModDate.Name = "lblModDate"
        Me.lblModDate.Size = New System.Drawing.Size(117, 20)
        Me.lblModDate.TabIndex = 4
        'tabDisplayOrder
        Me.tabDisplayOrder.Controls.Add(Me.flxDisplayOrder)
        Me.tabDisplayOrder.Controls.Add(Me.tbrDisplayOrder)
        Me.tabDisplayOrder.Location = New System.Drawing.Point(4, 22)
        Me.tabDisplayOrder.Name = "tabDisplayOrder"
        Me.tabDisplayOrder.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDisplayOrder.Size = New System.Drawing.Size(421, 370)
        Me.tabDisplayOrder.TabIndex = 5
        Me.tabDisplayOrder.Text = "Display Order"
        Me.tabDisplayOrder.UseVisualStyleBackColor = True
        'flxDisplayOrder
        Me.flxDisplayOrder.AllowUserToAddRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxDisplayOrder.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.flxDisplayOrder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flxDisplayOrder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOrderReportID, Me.colOrderDescription, Me.colOrderOrder})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.flxDisplayOrder.DefaultCellStyle = DataGridViewCellStyle8
        Me.flxDisplayOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flxDisplayOrder.Location = New System.Drawing.Point(3, 28)
        Me.flxDisplayOrder.Name = "flxDisplayOrder"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.flxDisplayOrder.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.flxDisplayOrder.RowHeadersWidth = 25
        Me.flxDisplayOrder.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.flxDisplayOrder.Size = New System.Drawing.Size(415, 339)
        Me.flxDisplayOrder.TabIndex = 252
        'colOrderReportID
        Me.colOrderReportID.HeaderText = "Report ID"
        Me.colOrderReportID.MaxInputLength = 50
        Me.colOrderReportID.Name = "colOrderReportID"
        Me.colOrderReportID.Width = 80
        'colOrderDescription
        Me.colOrderDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colOrderDescription.HeaderText = "Description"
        Me.colOrderDescription.MaxInputLength = 2
        Me.colOrderDescription.Name = "colOrderDescription"
        'colOrderOrder
        Me.colOrderOrder.HeaderText = "Order"
        Me.colOrderOrder.MaxInputLength = 2
        Me.colOrderOrder.Name = "colOrderOrder"
        Me.colOrderOrder.Visible = False
        Me.colOrderOrder.Width = 90
        'tbrDisplayOrder
        Me.tbrDisplayOrder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdBottom, Me.cmdOrderDown, Me.cmdOrderUp, Me.cmdTop})
        Me.tbrDisplayOrder.Location = New System.Drawing.Point(3, 3)
        Me.tbrDisplayOrder.Name = "tbrDisplayOrder"
        Me.tbrDisplayOrder.Size = New System.Drawing.Size(415, 25)
        Me.tbrDisplayOrder.TabIndex = 251
        'cmdBottom
        Me.cmdBottom.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdBottom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdBottom.Image = My.Resources.Resources.SendToBottom
        Me.cmdBottom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBottom.Name = "cmdBottom"
        Me.cmdBottom.Size = New System.Drawing.Size(23, 22)
        Me.cmdBottom.ToolTipText = "Send to Bottom"
        'cmdOrderDown
        Me.cmdOrderDown.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdOrderDown.Image = My.Resources.Resources.down
        Me.cmdOrderDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOrderDown.Name = "cmdOrderDown"
        Me.cmdOrderDown.Size = New System.Drawing.Size(23, 22)
        Me.cmdOrderDown.ToolTipText = "Move Row Down"
        'cmdOrderUp
        Me.cmdOrderUp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdOrderUp.Image = My.Resources.Resources.up
        Me.cmdOrderUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOrderUp.Name = "cmdOrderUp"
        Me.cmdOrderUp.Size = New System.Drawing.Size(23, 22)
        Me.cmdOrderUp.ToolTipText = "Move Row Up"
        'cmdTop
        Me.cmdTop.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdTop.Image = My.Resources.Resources.SendToTop
        Me.cmdTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTop.Name = "cmdTop"
        Me.cmdTop.Size = New System.Drawing.Size(23, 22)
        Me.cmdTop.ToolTipText = "Send to Top"
        'tabAdvanced
        Me.tabAdvanced.Controls.Add(Me.ckDontClean)
        Me.tabAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tabAdvanced.Name = "tabAdvanced"
        Me.tabAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdvanced.Size = New System.Drawing.Size(421, 370)
        Me.tabAdvanced.TabIndex = 6
        Me.tabAdvanced.Text = "Advanced"
        Me.tabAdvanced.UseVisualStyleBackColor = True
        'ckDontClean
        Me.ckDontClean.AutoSize = True
        Me.ckDontClean.Location = New System.Drawing.Point(30, 16)
        Me.ckDontClean.Name = "ckDontClean"
        Me.ckDontClean.Size = New System.Drawing.Size(266, 17)
        Me.ckDontClean.TabIndex = 0
        Me.ckDontClean.Text = "Do NOT Clean the Query (NOT RECOMMENDED)"
        Me.ckDontClean.UseVisualStyleBackColor = True
        'cdlOpen
        Me.cdlOpen.SupportMultiDottedExtensions = True
        'cmdExport
        Me.cmdExport.Location = New System.Drawing.Point(465, 171)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(89, 25)
        Me.cmdExport.TabIndex = 274
        Me.cmdExport.Text = "E&xport"
        Me.cmdExport.UseVisualStyleBackColor = True
        'cmdImport
        Me.cmdImport.Location = New System.Drawing.Point(466, 202)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(89, 25)
        Me.cmdImport.TabIndex = 275
        Me.cmdImport.Text = "&Import"
        Me.cmdImport.UseVisualStyleBackColor = True
        'tmrColorText
        Me.tmrColorText.Interval = 500
        'cmdSaveAs
        Me.cmdSaveAs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveAs.Location = New System.Drawing.Point(467, 91)
        Me.cmdSaveAs.Name = "cmdSaveAs"
        Me.cmdSaveAs.Size = New System.Drawing.Size(90, 25)
        Me.cmdSaveAs.TabIndex = 276
        Me.cmdSaveAs.Text = "Save &As"
        Me.cmdSaveAs.UseVisualStyleBackColor = True
        'colRangeUID
        Me.colRangeUID.HeaderText = "UID"
        Me.colRangeUID.Name = "colRangeUID"
        Me.colRangeUID.ReadOnly = True
        Me.colRangeUID.Visible = False
        'colRangeLabel
        Me.colRangeLabel.HeaderText = "Range Label"
        Me.colRangeLabel.MaxInputLength = 50
        Me.colRangeLabel.Name = "colRangeLabel"
        Me.colRangeLabel.ReadOnly = True
        'colRangeType
        Me.colRangeType.HeaderText = "Range Type"
        Me.colRangeType.MaxInputLength = 2
        Me.colRangeType.Name = "colRangeType"
        Me.colRangeType.ReadOnly = True
        Me.colRangeType.Width = 90
        'colRangeLookupSQL
        Me.colRangeLookupSQL.HeaderText = "Lookup SQL"
        Me.colRangeLookupSQL.MaxInputLength = 2
        Me.colRangeLookupSQL.Name = "colRangeLookupSQL"
        Me.colRangeLookupSQL.ReadOnly = True
        Me.colRangeLookupSQL.Width = 90
        'colRangeField
        Me.colRangeField.HeaderText = "Range Field"
        Me.colRangeField.Name = "colRangeField"
        Me.colRangeField.ReadOnly = True
        Me.colRangeField.Width = 90
        'colLeftParameter
        Me.colLeftParameter.HeaderText = "Left Parameter"
        Me.colLeftParameter.Name = "colLeftParameter"
        Me.colLeftParameter.ReadOnly = True
        Me.colLeftParameter.Width = 120
        'colRightParameter
        Me.colRightParameter.HeaderText = "Right Parameter"
        Me.colRightParameter.Name = "colRightParameter"
        Me.colRightParameter.ReadOnly = True
        Me.colRightParameter.Width = 120
        'frmReportsProAdmin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 466)
        Me.Controls.Add(Me.cmdSaveAs)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.tabsReport)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtReportName)
        Me.Controls.Add(Me.txtReportID)
        Me.Controls.Add(Me.cmdLookup)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdLast)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdPrev)
        Me.Controls.Add(Me.cmdFirst)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmReportsProAdmin"
        Me.Text = "Custom Report Administration"
        Me.tabsReport.ResumeLayout(False)
        Me.tabDataSource.ResumeLayout(False)
        Me.tabDataSource.PerformLayout()
        Me.gbSQLQuery.ResumeLayout(False)
        Me.gbSQLQuery.PerformLayout()
        Me.tbrLockSQL.ResumeLayout(False)
        Me.tbrLockSQL.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabViews.ResumeLayout(False)
        Me.gbViewsRequired.ResumeLayout(False)
        Me.gbViewsRequired.PerformLayout()
        CType(Me.flxViews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbrViews.ResumeLayout(False)
        Me.tbrViews.PerformLayout()
        Me.tabRanges.ResumeLayout(False)
        Me.tabRanges.PerformLayout()
        CType(Me.flxRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbrRanges.ResumeLayout(False)
        Me.tbrRanges.PerformLayout()
        Me.tabOutput.ResumeLayout(False)
        Me.tabOutput.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabDisplayOrder.ResumeLayout(False)
        Me.tabDisplayOrder.PerformLayout()
        CType(Me.flxDisplayOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbrDisplayOrder.ResumeLayout(False)
        Me.tbrDisplayOrder.PerformLayout()
        Me.tabAdvanced.ResumeLayout(False)
        Me.tabAdvanced.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrGo As System.Windows.Forms.Timer
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdLookup As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdLast As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents cmdFirst As System.Windows.Forms.Button
    Friend WithEvents tabsReport As System.Windows.Forms.TabControl
    Friend WithEvents tabDataSource As System.Windows.Forms.TabPage
    Friend WithEvents gbSQLQuery As System.Windows.Forms.GroupBox
    Friend WithEvents tbrLockSQL As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCopyQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboPractice As System.Windows.Forms.ComboBox
    Friend WithEvents lblExamplePractice As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfTables As System.Windows.Forms.Label
    Friend WithEvents cboTablesReferenced As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdTestSQL As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optMultipractice As System.Windows.Forms.RadioButton
    Friend WithEvents optOnePractice As System.Windows.Forms.RadioButton
    Friend WithEvents tabViews As System.Windows.Forms.TabPage
    Friend WithEvents gbViewsRequired As System.Windows.Forms.GroupBox
    Friend WithEvents colViewUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colViewName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colViewInstructions As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbrViews As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAddView As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEditView As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDeleteView As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdViewRowUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdViewRowDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblViewsAre As System.Windows.Forms.Label
    Friend WithEvents tabRanges As System.Windows.Forms.TabPage
    Friend WithEvents flxRanges As System.Windows.Forms.DataGridView
    Friend WithEvents tbrRanges As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdInsertRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEditRange As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRemoveRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRowDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRowUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabOutput As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDeleteCrystal As System.Windows.Forms.Button
    Friend WithEvents cmdCreateXSD As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdImportReportFile As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdExportReport As System.Windows.Forms.Button
    Friend WithEvents tabDisplayOrder As System.Windows.Forms.TabPage
    Friend WithEvents colOrderReportID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbrDisplayOrder As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdBottom As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOrderDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOrderUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents ckDontClean As System.Windows.Forms.CheckBox
    Friend WithEvents cdlOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cdlSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents tmrColorText As System.Windows.Forms.Timer
    Friend WithEvents cmdSaveAs As System.Windows.Forms.Button
    Friend WithEvents colRangeUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRangeLabel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRangeType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRangeLookupSQL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRangeField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLeftParameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRightParameter As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
