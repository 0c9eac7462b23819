<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltersAndOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltersAndOptions))
        Me.gbSavedFilters = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtBillingStatusCodeAdd = New System.Windows.Forms.TextBox()
        Me.txtHoldCodeAdd = New System.Windows.Forms.TextBox()
        Me.txtPatientTypeAdd = New System.Windows.Forms.TextBox()
        Me.txtPatientCodeAdd = New System.Windows.Forms.TextBox()
        Me.txtPatientAdd = New System.Windows.Forms.TextBox()
        Me.txtInsuranceCategoryAdd = New System.Windows.Forms.TextBox()
        Me.txtInsuranceAdd = New System.Windows.Forms.TextBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBalanceTo = New System.Windows.Forms.TextBox()
        Me.txtBalanceFrom = New System.Windows.Forms.TextBox()
        Me.txtBillingStatusCode = New System.Windows.Forms.TextBox()
        Me.txtPatientType = New System.Windows.Forms.TextBox()
        Me.txtPatientCode = New System.Windows.Forms.TextBox()
        Me.txtPatient = New System.Windows.Forms.TextBox()
        Me.txtPatientHoldCode = New System.Windows.Forms.TextBox()
        Me.txtInsuranceCategory = New System.Windows.Forms.TextBox()
        Me.txtInsurance = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.gbSavedFilters.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSavedFilters
        '
        Me.gbSavedFilters.Controls.Add(Me.Button6)
        Me.gbSavedFilters.Controls.Add(Me.TextBox10)
        Me.gbSavedFilters.Controls.Add(Me.Label1)
        Me.gbSavedFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbSavedFilters.Location = New System.Drawing.Point(6, 3)
        Me.gbSavedFilters.Name = "gbSavedFilters"
        Me.gbSavedFilters.Size = New System.Drawing.Size(545, 42)
        Me.gbSavedFilters.TabIndex = 0
        Me.gbSavedFilters.TabStop = False
        '
        'Button6
        '
        Me.Button6.BackgroundImage = My.Resources.Resources.lookup
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.Location = New System.Drawing.Point(511, 11)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(22, 22)
        Me.Button6.TabIndex = 25
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(146, 13)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(362, 20)
        Me.TextBox10.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Saved Filters"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(561, 44)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Save &As"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(561, 102)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Delete"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(53, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Age By"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(149, 54)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Insurance"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(234, 54)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Patient"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(561, 415)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(82, 24)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Run"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(561, 72)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(82, 24)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Clear Filters"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Starting Level"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(153, 80)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(114, 21)
        Me.ComboBox2.TabIndex = 4
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(348, 80)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(114, 21)
        Me.ComboBox3.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(274, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Include Aging"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 118)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(543, 326)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.txtBillingStatusCodeAdd)
        Me.TabPage1.Controls.Add(Me.txtHoldCodeAdd)
        Me.TabPage1.Controls.Add(Me.txtPatientTypeAdd)
        Me.TabPage1.Controls.Add(Me.txtPatientCodeAdd)
        Me.TabPage1.Controls.Add(Me.txtPatientAdd)
        Me.TabPage1.Controls.Add(Me.txtInsuranceCategoryAdd)
        Me.TabPage1.Controls.Add(Me.txtInsuranceAdd)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button8)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.CheckBox3)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txtBalanceTo)
        Me.TabPage1.Controls.Add(Me.txtBalanceFrom)
        Me.TabPage1.Controls.Add(Me.txtBillingStatusCode)
        Me.TabPage1.Controls.Add(Me.txtPatientType)
        Me.TabPage1.Controls.Add(Me.txtPatientCode)
        Me.TabPage1.Controls.Add(Me.txtPatient)
        Me.TabPage1.Controls.Add(Me.txtPatientHoldCode)
        Me.TabPage1.Controls.Add(Me.txtInsuranceCategory)
        Me.TabPage1.Controls.Add(Me.txtInsurance)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(535, 300)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Include 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(136, 71)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(362, 21)
        Me.ComboBox1.TabIndex = 11
        '
        'txtBillingStatusCodeAdd
        '
        Me.txtBillingStatusCodeAdd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtBillingStatusCodeAdd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtBillingStatusCodeAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBillingStatusCodeAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBillingStatusCodeAdd.Location = New System.Drawing.Point(409, 247)
        Me.txtBillingStatusCodeAdd.Name = "txtBillingStatusCodeAdd"
        Me.txtBillingStatusCodeAdd.Size = New System.Drawing.Size(86, 13)
        Me.txtBillingStatusCodeAdd.TabIndex = 35
        '
        'txtHoldCodeAdd
        '
        Me.txtHoldCodeAdd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtHoldCodeAdd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtHoldCodeAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHoldCodeAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHoldCodeAdd.Location = New System.Drawing.Point(409, 219)
        Me.txtHoldCodeAdd.Name = "txtHoldCodeAdd"
        Me.txtHoldCodeAdd.Size = New System.Drawing.Size(86, 13)
        Me.txtHoldCodeAdd.TabIndex = 34
        '
        'txtPatientTypeAdd
        '
        Me.txtPatientTypeAdd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPatientTypeAdd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPatientTypeAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPatientTypeAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPatientTypeAdd.Location = New System.Drawing.Point(409, 191)
        Me.txtPatientTypeAdd.Name = "txtPatientTypeAdd"
        Me.txtPatientTypeAdd.Size = New System.Drawing.Size(86, 13)
        Me.txtPatientTypeAdd.TabIndex = 33
        '
        'txtPatientCodeAdd
        '
        Me.txtPatientCodeAdd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPatientCodeAdd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPatientCodeAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPatientCodeAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPatientCodeAdd.Location = New System.Drawing.Point(409, 163)
        Me.txtPatientCodeAdd.Name = "txtPatientCodeAdd"
        Me.txtPatientCodeAdd.Size = New System.Drawing.Size(86, 13)
        Me.txtPatientCodeAdd.TabIndex = 32
        '
        'txtPatientAdd
        '
        Me.txtPatientAdd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPatientAdd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPatientAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPatientAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPatientAdd.Location = New System.Drawing.Point(409, 135)
        Me.txtPatientAdd.Name = "txtPatientAdd"
        Me.txtPatientAdd.Size = New System.Drawing.Size(86, 13)
        Me.txtPatientAdd.TabIndex = 31
        '
        'txtInsuranceCategoryAdd
        '
        Me.txtInsuranceCategoryAdd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInsuranceCategoryAdd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInsuranceCategoryAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInsuranceCategoryAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInsuranceCategoryAdd.Location = New System.Drawing.Point(409, 46)
        Me.txtInsuranceCategoryAdd.Name = "txtInsuranceCategoryAdd"
        Me.txtInsuranceCategoryAdd.Size = New System.Drawing.Size(86, 13)
        Me.txtInsuranceCategoryAdd.TabIndex = 29
        '
        'txtInsuranceAdd
        '
        Me.txtInsuranceAdd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInsuranceAdd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInsuranceAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInsuranceAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInsuranceAdd.Location = New System.Drawing.Point(409, 16)
        Me.txtInsuranceAdd.Name = "txtInsuranceAdd"
        Me.txtInsuranceAdd.Size = New System.Drawing.Size(86, 13)
        Me.txtInsuranceAdd.TabIndex = 28
        '
        'Button14
        '
        Me.Button14.BackgroundImage = My.Resources.Resources.lookup
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button14.Location = New System.Drawing.Point(501, 241)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(22, 22)
        Me.Button14.TabIndex = 27
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.BackgroundImage = My.Resources.Resources.lookup
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.Location = New System.Drawing.Point(501, 213)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(22, 22)
        Me.Button13.TabIndex = 27
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.BackgroundImage = My.Resources.Resources.lookup
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.Location = New System.Drawing.Point(501, 185)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(22, 22)
        Me.Button12.TabIndex = 27
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.BackgroundImage = My.Resources.Resources.lookup
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.Location = New System.Drawing.Point(501, 157)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(22, 22)
        Me.Button11.TabIndex = 27
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.BackgroundImage = My.Resources.Resources.lookup
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.Location = New System.Drawing.Point(501, 129)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(22, 22)
        Me.Button10.TabIndex = 27
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackgroundImage = My.Resources.Resources.lookup
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.Location = New System.Drawing.Point(501, 40)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(22, 22)
        Me.Button8.TabIndex = 25
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackgroundImage = My.Resources.Resources.lookup
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.Location = New System.Drawing.Point(501, 12)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(22, 22)
        Me.Button5.TabIndex = 24
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(294, 102)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox3.TabIndex = 23
        Me.CheckBox3.Text = "Tertiary"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(211, 102)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox2.TabIndex = 22
        Me.CheckBox2.Text = "Secondary"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(137, 102)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox1.TabIndex = 21
        Me.CheckBox1.Text = "Primary"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(218, 275)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "to "
        '
        'txtBalanceTo
        '
        Me.txtBalanceTo.Location = New System.Drawing.Point(237, 271)
        Me.txtBalanceTo.Name = "txtBalanceTo"
        Me.txtBalanceTo.Size = New System.Drawing.Size(76, 20)
        Me.txtBalanceTo.TabIndex = 19
        '
        'txtBalanceFrom
        '
        Me.txtBalanceFrom.Location = New System.Drawing.Point(136, 271)
        Me.txtBalanceFrom.Name = "txtBalanceFrom"
        Me.txtBalanceFrom.Size = New System.Drawing.Size(76, 20)
        Me.txtBalanceFrom.TabIndex = 18
        '
        'txtBillingStatusCode
        '
        Me.txtBillingStatusCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtBillingStatusCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtBillingStatusCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBillingStatusCode.Location = New System.Drawing.Point(136, 243)
        Me.txtBillingStatusCode.Name = "txtBillingStatusCode"
        Me.txtBillingStatusCode.Size = New System.Drawing.Size(362, 20)
        Me.txtBillingStatusCode.TabIndex = 17
        '
        'txtPatientType
        '
        Me.txtPatientType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPatientType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPatientType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPatientType.Location = New System.Drawing.Point(136, 187)
        Me.txtPatientType.Name = "txtPatientType"
        Me.txtPatientType.Size = New System.Drawing.Size(362, 20)
        Me.txtPatientType.TabIndex = 16
        '
        'txtPatientCode
        '
        Me.txtPatientCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPatientCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPatientCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPatientCode.Location = New System.Drawing.Point(136, 159)
        Me.txtPatientCode.Name = "txtPatientCode"
        Me.txtPatientCode.Size = New System.Drawing.Size(362, 20)
        Me.txtPatientCode.TabIndex = 15
        '
        'txtPatient
        '
        Me.txtPatient.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPatient.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPatient.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPatient.Location = New System.Drawing.Point(136, 131)
        Me.txtPatient.Name = "txtPatient"
        Me.txtPatient.Size = New System.Drawing.Size(362, 20)
        Me.txtPatient.TabIndex = 14
        '
        'txtPatientHoldCode
        '
        Me.txtPatientHoldCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPatientHoldCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPatientHoldCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPatientHoldCode.Location = New System.Drawing.Point(136, 215)
        Me.txtPatientHoldCode.Name = "txtPatientHoldCode"
        Me.txtPatientHoldCode.Size = New System.Drawing.Size(362, 20)
        Me.txtPatientHoldCode.TabIndex = 13
        '
        'txtInsuranceCategory
        '
        Me.txtInsuranceCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInsuranceCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInsuranceCategory.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInsuranceCategory.Location = New System.Drawing.Point(136, 42)
        Me.txtInsuranceCategory.Name = "txtInsuranceCategory"
        Me.txtInsuranceCategory.Size = New System.Drawing.Size(362, 20)
        Me.txtInsuranceCategory.TabIndex = 11
        '
        'txtInsurance
        '
        Me.txtInsurance.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInsurance.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInsurance.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInsurance.Location = New System.Drawing.Point(136, 13)
        Me.txtInsurance.Name = "txtInsurance"
        Me.txtInsurance.Size = New System.Drawing.Size(362, 20)
        Me.txtInsurance.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 275)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Balance"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 247)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Billing Status Code"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 219)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Patient Hold Code"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 191)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Patient Type"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Patient Code"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 134)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Patient"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Insurance Priority"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Insurance Type"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Insurance Category"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Insurance"
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(535, 300)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Include 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(535, 300)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Exclude 1"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(535, 300)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Exclude 2"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(561, 14)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(82, 24)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "Save"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'frmFiltersAndOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 458)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gbSavedFilters)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltersAndOptions"
        Me.Text = "Filters and Options"
        Me.gbSavedFilters.ResumeLayout(False)
        Me.gbSavedFilters.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbSavedFilters As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtBalanceTo As System.Windows.Forms.TextBox
    Friend WithEvents txtBalanceFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtBillingStatusCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPatientType As System.Windows.Forms.TextBox
    Friend WithEvents txtPatientCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPatient As System.Windows.Forms.TextBox
    Friend WithEvents txtPatientHoldCode As System.Windows.Forms.TextBox
    Friend WithEvents txtInsuranceCategory As System.Windows.Forms.TextBox
    Friend WithEvents txtInsurance As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents txtInsuranceCategoryAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtInsuranceAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtBillingStatusCodeAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtHoldCodeAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtPatientTypeAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtPatientCodeAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtPatientAdd As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
End Class
