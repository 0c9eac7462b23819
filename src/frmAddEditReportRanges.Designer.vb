<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddEditReportRanges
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRangeLabel = New System.Windows.Forms.TextBox()
        Me.cboRangeType = New System.Windows.Forms.ComboBox()
        Me.txtLookupSQL = New System.Windows.Forms.RichTextBox()
        Me.txtRangeField = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblUID = New System.Windows.Forms.Label()
        Me.txtLeftParameter = New System.Windows.Forms.TextBox()
        Me.txtRightParameter = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboTables = New System.Windows.Forms.ComboBox()
        Me.lblDot = New System.Windows.Forms.Label()
        Me.tmrLoadAutocomplete = New System.Windows.Forms.Timer(Me.components)
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.optField = New System.Windows.Forms.RadioButton()
        Me.optFormula = New System.Windows.Forms.RadioButton()
        Me.txtFormula = New System.Windows.Forms.TextBox()
        Me.optVariables = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRightVariable = New System.Windows.Forms.TextBox()
        Me.txtLeftVariable = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gbSQL = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbSQL.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(237, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "What label do you want to specify for this range?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "What kind of Range is this?"
        '
        'txtRangeLabel
        '
        Me.txtRangeLabel.Location = New System.Drawing.Point(53, 79)
        Me.txtRangeLabel.MaxLength = 20
        Me.txtRangeLabel.Name = "txtRangeLabel"
        Me.txtRangeLabel.Size = New System.Drawing.Size(198, 20)
        Me.txtRangeLabel.TabIndex = 2
        '
        'cboRangeType
        '
        Me.cboRangeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRangeType.FormattingEnabled = True
        Me.cboRangeType.Items.AddRange(New Object() {"Textbox ", "Standard Lookup ", "Date Lookup"})
        Me.cboRangeType.Location = New System.Drawing.Point(49, 34)
        Me.cboRangeType.Name = "cboRangeType"
        Me.cboRangeType.Size = New System.Drawing.Size(202, 21)
        Me.cboRangeType.TabIndex = 0
        '
        'txtLookupSQL
        '
        Me.txtLookupSQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLookupSQL.Location = New System.Drawing.Point(3, 16)
        Me.txtLookupSQL.MaxLength = 2000
        Me.txtLookupSQL.Name = "txtLookupSQL"
        Me.txtLookupSQL.Size = New System.Drawing.Size(383, 77)
        Me.txtLookupSQL.TabIndex = 3
        Me.txtLookupSQL.Text = ""
        '
        'txtRangeField
        '
        Me.txtRangeField.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtRangeField.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtRangeField.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRangeField.Location = New System.Drawing.Point(197, 38)
        Me.txtRangeField.MaxLength = 50
        Me.txtRangeField.Name = "txtRangeField"
        Me.txtRangeField.Size = New System.Drawing.Size(156, 20)
        Me.txtRangeField.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(311, 426)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 27)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(12, 426)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 27)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblUID
        '
        Me.lblUID.AutoSize = True
        Me.lblUID.Location = New System.Drawing.Point(330, 4)
        Me.lblUID.Name = "lblUID"
        Me.lblUID.Size = New System.Drawing.Size(39, 13)
        Me.lblUID.TabIndex = 10
        Me.lblUID.Text = "Label5"
        Me.lblUID.Visible = False
        '
        'txtLeftParameter
        '
        Me.txtLeftParameter.Location = New System.Drawing.Point(99, 21)
        Me.txtLeftParameter.MaxLength = 50
        Me.txtLeftParameter.Name = "txtLeftParameter"
        Me.txtLeftParameter.Size = New System.Drawing.Size(81, 20)
        Me.txtLeftParameter.TabIndex = 6
        '
        'txtRightParameter
        '
        Me.txtRightParameter.Location = New System.Drawing.Point(268, 21)
        Me.txtRightParameter.MaxLength = 50
        Me.txtRightParameter.Name = "txtRightParameter"
        Me.txtRightParameter.Size = New System.Drawing.Size(84, 20)
        Me.txtRightParameter.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Left Side"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(197, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Right Side"
        '
        'cboTables
        '
        Me.cboTables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTables.FormattingEnabled = True
        Me.cboTables.Location = New System.Drawing.Point(34, 38)
        Me.cboTables.Name = "cboTables"
        Me.cboTables.Size = New System.Drawing.Size(143, 21)
        Me.cboTables.TabIndex = 4
        '
        'lblDot
        '
        Me.lblDot.AutoSize = True
        Me.lblDot.Font = New System.Drawing.Font("MS Reference Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDot.Location = New System.Drawing.Point(182, 39)
        Me.lblDot.Name = "lblDot"
        Me.lblDot.Size = New System.Drawing.Size(15, 20)
        Me.lblDot.TabIndex = 17
        Me.lblDot.Text = "."
        '
        'tmrLoadAutocomplete
        '
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(257, 34)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.Size = New System.Drawing.Size(116, 21)
        Me.cmdCopy.TabIndex = 1
        Me.cmdCopy.TabStop = False
        Me.cmdCopy.Text = "&Copy Existing"
        Me.cmdCopy.UseVisualStyleBackColor = False
        '
        'optField
        '
        Me.optField.AutoSize = True
        Me.optField.Checked = True
        Me.optField.Location = New System.Drawing.Point(6, 19)
        Me.optField.Name = "optField"
        Me.optField.Size = New System.Drawing.Size(227, 17)
        Me.optField.TabIndex = 18
        Me.optField.TabStop = True
        Me.optField.Text = "A Field in a Table (Default/Recommended)"
        Me.optField.UseVisualStyleBackColor = True
        '
        'optFormula
        '
        Me.optFormula.AutoSize = True
        Me.optFormula.Location = New System.Drawing.Point(6, 62)
        Me.optFormula.Name = "optFormula"
        Me.optFormula.Size = New System.Drawing.Size(130, 17)
        Me.optFormula.TabIndex = 19
        Me.optFormula.Text = "A Formula (Advanced)"
        Me.optFormula.UseVisualStyleBackColor = True
        '
        'txtFormula
        '
        Me.txtFormula.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtFormula.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtFormula.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFormula.Enabled = False
        Me.txtFormula.Location = New System.Drawing.Point(34, 81)
        Me.txtFormula.MaxLength = 100
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.Size = New System.Drawing.Size(319, 20)
        Me.txtFormula.TabIndex = 20
        '
        'optVariables
        '
        Me.optVariables.AutoSize = True
        Me.optVariables.Location = New System.Drawing.Point(6, 104)
        Me.optVariables.Name = "optVariables"
        Me.optVariables.Size = New System.Drawing.Size(263, 17)
        Me.optVariables.TabIndex = 21
        Me.optVariables.Text = "Replace the following variables in my source query"
        Me.optVariables.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Right Side"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(30, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Left Side"
        '
        'txtRightVariable
        '
        Me.txtRightVariable.Location = New System.Drawing.Point(265, 124)
        Me.txtRightVariable.MaxLength = 50
        Me.txtRightVariable.Name = "txtRightVariable"
        Me.txtRightVariable.Size = New System.Drawing.Size(84, 20)
        Me.txtRightVariable.TabIndex = 23
        '
        'txtLeftVariable
        '
        Me.txtLeftVariable.Location = New System.Drawing.Point(96, 124)
        Me.txtLeftVariable.MaxLength = 50
        Me.txtLeftVariable.Name = "txtLeftVariable"
        Me.txtLeftVariable.Size = New System.Drawing.Size(81, 20)
        Me.txtLeftVariable.TabIndex = 22
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optField)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtRangeField)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cboTables)
        Me.GroupBox1.Controls.Add(Me.txtRightVariable)
        Me.GroupBox1.Controls.Add(Me.lblDot)
        Me.GroupBox1.Controls.Add(Me.txtLeftVariable)
        Me.GroupBox1.Controls.Add(Me.optFormula)
        Me.GroupBox1.Controls.Add(Me.optVariables)
        Me.GroupBox1.Controls.Add(Me.txtFormula)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 205)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(389, 154)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "In the main query, this range refers to:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtRightParameter)
        Me.GroupBox2.Controls.Add(Me.txtLeftParameter)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 364)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(392, 51)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Specify parameter names to be passed to the report (required)"
        '
        'gbSQL
        '
        Me.gbSQL.Controls.Add(Me.txtLookupSQL)
        Me.gbSQL.Location = New System.Drawing.Point(12, 103)
        Me.gbSQL.Name = "gbSQL"
        Me.gbSQL.Size = New System.Drawing.Size(389, 96)
        Me.gbSQL.TabIndex = 28
        Me.gbSQL.TabStop = False
        Me.gbSQL.Text = "Lookup SQL"
        '
        'frmAddEditReportRanges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 463)
        Me.Controls.Add(Me.gbSQL)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.lblUID)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboRangeType)
        Me.Controls.Add(Me.txtRangeLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmAddEditReportRanges"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Report Range"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbSQL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRangeLabel As System.Windows.Forms.TextBox
    Friend WithEvents cboRangeType As System.Windows.Forms.ComboBox
    Friend WithEvents txtLookupSQL As System.Windows.Forms.RichTextBox
    Friend WithEvents txtRangeField As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblUID As System.Windows.Forms.Label
    Friend WithEvents txtLeftParameter As System.Windows.Forms.TextBox
    Friend WithEvents txtRightParameter As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboTables As System.Windows.Forms.ComboBox
    Friend WithEvents lblDot As System.Windows.Forms.Label
    Friend WithEvents tmrLoadAutocomplete As System.Windows.Forms.Timer
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents optField As System.Windows.Forms.RadioButton
    Friend WithEvents optFormula As System.Windows.Forms.RadioButton
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents optVariables As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRightVariable As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftVariable As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbSQL As System.Windows.Forms.GroupBox
End Class
