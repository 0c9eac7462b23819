Imports System.Drawing.Imaging.ImageFormat
Imports System.IO.Compression
Imports Ionic.Zip
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports System.Data.Sql
Imports System.Data.SqlClient


Partial Public Class frmReportsPro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Database names of the practices, in the same order as the items of cboPractice and
    ''' lstPractices, so a selected or checked index picks its name here.
    ''' </summary>
    Dim sPracticeDBNames() As String
    ''' <summary>
    ''' Rows of CUSTOM_REPORTS in display order; row N is the report shown as item N of cboReport.
    ''' </summary>
    Dim tblReports As DataTable
    ''' <summary>
    ''' Grid cell the calendar writes to when it was opened from the options grid; it is used only
    ''' while txtDate is Nothing.
    ''' </summary>
    Dim cellDate As DataGridViewCell
    ''' <summary>
    ''' Range date box the calendar writes to; RangeButtonClicked sets it, and it is cleared to
    ''' Nothing when the calendar is opened from the grid.
    ''' </summary>
    Dim txtDate As MaskedTextBox
    ''' <summary>
    ''' Set while a report's options and ranges are being built.
    ''' </summary>
    Dim blnLoading As Boolean

    Friend WithEvents lblPractice As System.Windows.Forms.Label
    Friend WithEvents cboPractice As System.Windows.Forms.ComboBox
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tabsReportsPro As System.Windows.Forms.TabControl
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents tabRanges As System.Windows.Forms.TabPage
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents flxOptions As System.Windows.Forms.DataGridView
    Friend WithEvents flxRanges As System.Windows.Forms.DataGridView
    Friend WithEvents colSpace1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLeft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLookup1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colMiddle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLookup2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tabPractices As System.Windows.Forms.TabPage
    Friend WithEvents lstPractices As System.Windows.Forms.CheckedListBox
    Friend WithEvents pnlCalendar As System.Windows.Forms.Panel
    Friend WithEvents cal As System.Windows.Forms.MonthCalendar
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
   
    ''' <summary>
    ''' Rebuilds the report's tabs from scratch each time a report is chosen: ResetUserInterface
    ''' empties everything, then the practices, options and ranges tabs are added, in that order,
    ''' only when the report calls for them.
    ''' </summary>
    Private Sub cboReport_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboReport.SelectedIndexChanged
        Dim objBorder As DataGridViewAdvancedBorderStyle = New DataGridViewAdvancedBorderStyle()
        Dim drwNew As DataGridViewRow
        ' A 1x1 bitmap painted in the Control colour stands in as a blank image, so image cells
        ' that should hold no button look empty rather than showing a picture.
        Dim bImage As Bitmap = New Bitmap(1, 1)
        Dim objStyle As DataGridViewCellStyle = New DataGridViewCellStyle
        bImage.SetPixel(0, 0, Color.FromKnownColor(KnownColor.Control))
        Dim iTop As Integer = 20
        ' With fore and back colours both set to Control, and the selection colours too, any text
        ' in cells with this style is invisible and selecting them shows no highlight.
        objStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
        objStyle.ForeColor = Color.FromKnownColor(KnownColor.Control)
        objStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.Control)
        objStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.Control)
        objBorder.All = DataGridViewAdvancedCellBorderStyle.Single
        ' The reset runs before the index test, so clearing the choice also clears the tabs and
        ' turns preview and print off.
        ResetUserInterface()
        If cboReport.SelectedIndex <= -1 Then Exit Sub
        blnLoading = True
        If tblReports.Rows.Count < cboReport.SelectedIndex Then Exit Sub
        ' A multi-practice report takes its practices from the checklist tab, so the
        ' single-practice combo and its label are hidden.
        If tblReports.Rows(cboReport.SelectedIndex).Item("MULTIPRACTICE").ToString = "1" Then
            tabsReportsPro.TabPages.Add(tabPractices)
            cboPractice.Visible = False
            lblPractice.Visible = False
        End If

        ' Preview and print start off and are enabled only when the stored report file exists and
        ' is longer than 5 bytes, the same rule that ReportFileUsable applies; the practice choice
        ' is not checked here.
        cmdPreview.Enabled = False
        cmdPrint.Enabled = False
        If Not IsDBNull(tblReports.Rows(cboReport.SelectedIndex).Item("Report_File_Data")) Then
            Dim bytes() As Byte = CType(tblReports.Rows(cboReport.SelectedIndex).Item("Report_File_Data"), System.Byte())
            If bytes.Length > 5 Then
                cmdPreview.Enabled = True
                cmdPrint.Enabled = True
            End If
        End If
        If tblReports.Rows(cboReport.SelectedIndex).Item("REPORTID").ToString <> "" Then
            ' The option and range tables live in the program's own database, so the connection is
            ' switched there when it currently points at another database.
            If cnSQL.Database <> gloReportsProDBName Then
                cnSQL.ChangeDatabase(gloReportsProDBName)
            End If
            ' Each option becomes grid rows; a result with no rows leaves the options tab off.
            Using CommandOptions As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM CUSTOM_REPORT_OPTIONS WHERE REPORTID=@ReportID", cnSQL)
                CommandOptions.Parameters.AddWithValue("@ReportID", tblReports.Rows(cboReport.SelectedIndex).Item("REPORTID").ToString)
                Try
                    Using dr As SqlClient.SqlDataReader = CommandOptions.ExecuteReader
                        If dr.HasRows Then
                            tabsReportsPro.TabPages.Add(tabOptions)
                            Do While dr.Read
                                If Not IsDBNull(dr.Item("OPTION_TYPE")) Then
                                    ' Each option takes two grid rows: a 7-pixel spacer row whose
                                    ' cells are all hidden by objStyle and blank images, then the
                                    ' 20-pixel option row itself.
                                    drwNew = New DataGridViewRow
                                    drwNew.CreateCells(flxOptions)
                                    drwNew.Cells(colSpace1.Index).Style = objStyle
                                    drwNew.Cells(colLeft.Index).Style = objStyle
                                    drwNew.Cells(colLookup1.Index).Style = objStyle
                                    drwNew.Cells(colLookup1.Index).Value = bImage
                                    drwNew.Cells(colMiddle.Index).Style = objStyle
                                    drwNew.Cells(colLookup2.Index).Style = objStyle
                                    drwNew.Cells(colLookup2.Index).Value = bImage
                                    drwNew.Cells(colRight.Index).Style = objStyle
                                    drwNew.Height = 7
                                    flxOptions.Rows.AddRange(New DataGridViewRow() {drwNew})
                                    drwNew = New DataGridViewRow
                                    drwNew.CreateCells(flxOptions)
                                    ' The option label goes in the first column; the left and
                                    ' right value cells stay empty for the user to fill.
                                    drwNew.Cells(colSpace1.Index).Value = dr.Item("OPTION_LABEL").ToString
                                    ' The lookup cell Tag records the range type: 0 means no
                                    ' button, 1 means lookup and 2 means calendar.
                                    ' flxOptions_CellContentClick reads this Tag.
                                    Select Case dr.Item("OPTION_TYPE")
                                        ' Type 0 shows blank images in objStyle, so its lookup
                                        ' cells look empty and a click on them matches no Tag in
                                        ' flxOptions_CellContentClick.
                                        Case 0
                                            drwNew.Cells(colLookup1.Index).Value = bImage
                                            drwNew.Cells(colLookup1.Index).Style = objStyle
                                            drwNew.Cells(colLookup1.Index).Tag = 0
                                            drwNew.Cells(colMiddle.Index).Value = "-"
                                            drwNew.Cells(colLookup2.Index).Value = bImage
                                            drwNew.Cells(colLookup2.Index).Style = objStyle
                                            drwNew.Cells(colLookup2.Index).Tag = 0
                                        ' Types 1 and 2 show the search or the calendar image in
                                        ' both lookup cells.
                                        Case 1
                                            drwNew.Cells(colLookup1.Index).Value = My.Resources.Search
                                            drwNew.Cells(colLookup1.Index).Tag = 1
                                            drwNew.Cells(colMiddle.Index).Value = "-"
                                            drwNew.Cells(colLookup2.Index).Value = My.Resources.Search
                                            drwNew.Cells(colLookup2.Index).AdjustCellBorderStyle(objBorder, objBorder, True, True, True, True)
                                            drwNew.Cells(colLookup2.Index).Tag = 1
                                        Case 2
                                            drwNew.Cells(colLookup1.Index).Value = My.Resources.calendar
                                            drwNew.Cells(colLookup1.Index).Tag = 2
                                            drwNew.Cells(colMiddle.Index).Value = "-"
                                            drwNew.Cells(colLookup2.Index).Value = My.Resources.calendar
                                            drwNew.Cells(colLookup2.Index).Tag = 2
                                            drwNew.Cells(colLookup2.Index).AdjustCellBorderStyle(objBorder, objBorder, True, True, True, True)
                                    End Select
                                    drwNew.Height = 20
                                    flxOptions.Rows.AddRange(New DataGridViewRow() {drwNew})
                                End If
                            Loop
                        End If
                    End Using
                Catch ex As Exception
                    ' A failed options query is shown to the user, and the ranges are still loaded
                    ' after it.
                    MsgBox(ex.Message)
                End Try
            End Using
            Using CommandRanges As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM CUSTOM_REPORT_RANGES WHERE REPORTID=@ReportID ORDER BY RANGE_ORDER", cnSQL)
                CommandRanges.Parameters.AddWithValue("@ReportID", tblReports.Rows(cboReport.SelectedIndex).Item("REPORTID").ToString)
                Try
                    Using dr As SqlClient.SqlDataReader = CommandRanges.ExecuteReader
                        If dr.HasRows Then
                            tabsReportsPro.TabPages.Add(tabRanges)
                            Dim iCtr As Integer
                            Dim lbl As Label
                            Dim mtxt As MaskedTextBox
                            Dim cmd As Button
                            Dim txt As TextBox
                            iTop = 20
                            iCtr = 1
                            Do While dr.Read
                                ' A row with a null RANGE_TYPE adds no controls, but iCtr and iTop
                                ' still advance below, so it leaves a blank line and its number is
                                ' skipped in the control names.
                                If Not IsDBNull(dr.Item("RANGE_TYPE")) Then
                                    lbl = New Label
                                    lbl.AutoSize = True
                                    ' Control names end in iCtr, the range's position in the query
                                    ' result counting from 1, which ties each line's label, boxes
                                    ' and buttons together.
                                    lbl.Name = "lblRange" & iCtr
                                    lbl.Left = 20
                                    lbl.Top = iTop
                                    lbl.Text = dr.Item("RANGE_LABEL").ToString
                                    ' The label Tag holds what the range binds to: when either
                                    ' variable is set, the left and right variable names joined by
                                    ' Chr(30), so FROM_V and TO_V give FROM_V, Chr(30), TO_V;
                                    ' otherwise the formula, and failing that the field.
                                    If dr.Item("LEFT_VARIABLE").ToString <> "" Or dr.Item("RIGHT_VARIABLE").ToString <> "" Then
                                        lbl.Tag = dr.Item("LEFT_VARIABLE").ToString & Chr(30) & dr.Item("RIGHT_VARIABLE").ToString
                                    Else
                                        If dr.Item("RANGE_FORMULA").ToString <> "" Then
                                            lbl.Tag = dr.Item("RANGE_FORMULA").ToString
                                        Else
                                            lbl.Tag = dr.Item("RANGE_FIELD").ToString
                                        End If
                                    End If
                                    tabRanges.Controls.Add(lbl)
                                    lbl = New Label
                                    lbl.AutoSize = True
                                    lbl.Name = "lblFromTo" & iCtr
                                    ' The "-" label sits between the left box at x 170 and the
                                    ' right box at x 290.
                                    lbl.Left = 270
                                    lbl.Top = iTop
                                    lbl.Text = "-"
                                    tabRanges.Controls.Add(lbl)
                                    ' RANGE_TYPE 2 makes a date range with masked boxes; every
                                    ' other type gets plain text boxes.
                                    If dr.Item("RANGE_TYPE") = 2 Then
                                        mtxt = New MaskedTextBox()
                                        ' A box name is a prefix (txt for a plain range, txV for
                                        ' one with variables), then D or T for date or text, L or
                                        ' R for the side, then iCtr; so the third date range
                                        ' without variables gets txtDL3 and txtDR3.
                                        If dr.Item("LEFT_VARIABLE").ToString <> "" Or dr.Item("RIGHT_VARIABLE").ToString <> "" Then
                                            mtxt.Name = "txVDL" & iCtr
                                        Else
                                            mtxt.Name = "txtDL" & iCtr
                                        End If
                                        mtxt.Left = 170
                                        mtxt.Top = iTop
                                        mtxt.Mask = "00/00/0000"
                                        mtxt.Width = 70
                                        mtxt.Height = 20
                                        ' Each box's Tag holds its parameter name, taken from
                                        ' LEFT_PARAMETER or RIGHT_PARAMETER.
                                        mtxt.Tag = dr.Item("LEFT_PARAMETER").ToString
                                        tabRanges.Controls.Add(mtxt)
                                        mtxt = New MaskedTextBox()
                                        If dr.Item("LEFT_VARIABLE").ToString <> "" Or dr.Item("RIGHT_VARIABLE").ToString <> "" Then
                                            mtxt.Name = "txVDR" & iCtr
                                        Else
                                            mtxt.Name = "txtDR" & iCtr
                                        End If
                                        mtxt.Left = 290
                                        mtxt.Top = iTop
                                        mtxt.Mask = "00/00/0000"
                                        mtxt.Width = 70
                                        mtxt.Height = 20
                                        mtxt.Tag = dr.Item("RIGHT_PARAMETER").ToString
                                        tabRanges.Controls.Add(mtxt)
                                    Else
                                        txt = New TextBox()
                                        If dr.Item("LEFT_VARIABLE").ToString <> "" Or dr.Item("RIGHT_VARIABLE").ToString <> "" Then
                                            txt.Name = "txVTL" & iCtr
                                        Else
                                            txt.Name = "txtTL" & iCtr
                                        End If
                                        txt.Left = 170
                                        txt.Top = iTop
                                        txt.Width = 70
                                        txt.Height = 20
                                        ' Values in text ranges are forced to upper case as they
                                        ' are typed.
                                        txt.CharacterCasing = Windows.Forms.CharacterCasing.Upper
                                        txt.Tag = dr.Item("LEFT_PARAMETER").ToString
                                        tabRanges.Controls.Add(txt)
                                        txt = New TextBox()
                                        If dr.Item("LEFT_VARIABLE").ToString <> "" Or dr.Item("RIGHT_VARIABLE").ToString <> "" Then
                                            txt.Name = "txVTR" & iCtr
                                        Else
                                            txt.Name = "txtTR" & iCtr
                                        End If
                                        txt.Left = 290
                                        txt.Top = iTop
                                        txt.Width = 70
                                        txt.Height = 20
                                        txt.CharacterCasing = Windows.Forms.CharacterCasing.Upper
                                        txt.Tag = dr.Item("RIGHT_PARAMETER").ToString
                                        ' Only the right box of a text range gets a GotFocus
                                        ' handler.
                                        AddHandler txt.GotFocus, AddressOf RightTextBoxGotFocus
                                        tabRanges.Controls.Add(txt)
                                    End If
                                    ' Types 1 and 2 get a button beside each box; other types get
                                    ' none. Each button's Tag holds the lookup SQL, and its name
                                    ' is cmd plus the same D or T, L or R and iCtr as its box, so
                                    ' cmdTL3 belongs to txtTL3 or txVTL3.
                                    If dr.Item("RANGE_TYPE") = 1 Or dr.Item("RANGE_TYPE") = 2 Then
                                        cmd = New Button()
                                        cmd.Text = ""
                                        cmd.Tag = dr.Item("Lookup_SQL").ToString
                                        If dr.Item("RANGE_TYPE") = 2 Then
                                            cmd.Image = My.Resources.calendar
                                            cmd.Name = "cmdDL" & iCtr
                                        Else
                                            cmd.Image = My.Resources.lookup
                                            cmd.Name = "cmdTL" & iCtr
                                        End If
                                        ' The left button at x 239 sits against the right edge of
                                        ' the left box, which spans 170 to 240; the right button
                                        ' at x 360 sits at the right box's edge in the same way.
                                        cmd.Left = 239
                                        cmd.Top = iTop
                                        cmd.Width = 25
                                        cmd.Height = 20
                                        ' Tab skips the buttons, so keyboard entry moves from box
                                        ' to box.
                                        cmd.TabStop = False
                                        AddHandler cmd.Click, AddressOf RangeButtonClicked
                                        tabRanges.Controls.Add(cmd)
                                        cmd = New Button()
                                        cmd.Tag = dr.Item("Lookup_SQL").ToString
                                        cmd.Text = ""
                                        If dr.Item("RANGE_TYPE") = 2 Then
                                            cmd.Image = My.Resources.calendar
                                            cmd.Name = "cmdDR" & iCtr
                                        Else
                                            cmd.Image = My.Resources.lookup
                                            cmd.Name = "cmdTR" & iCtr
                                        End If
                                        cmd.Left = 360
                                        cmd.Top = iTop
                                        cmd.Width = 25
                                        cmd.Height = 20
                                        cmd.TabStop = False
                                        AddHandler cmd.Click, AddressOf RangeButtonClicked
                                        tabRanges.Controls.Add(cmd)
                                    End If
                                End If
                                iCtr = iCtr + 1
                                iTop = iTop + 25
                            Loop
                        End If
                    End Using
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End Using
            blnLoading = False
        End If
    End Sub
    
    
    Private Sub RightTextBoxGotFocus(sender As Object, e As EventArgs)

    End Sub
    
    ''' <summary>
    ''' Returns the form to its no-report state: no grid rows or range controls, no tabs, the
    ''' single-practice combo shown, and preview and print off. cboReport_SelectedIndexChanged calls
    ''' it first and then adds back what the new report needs.
    ''' </summary>
    Private Sub ResetUserInterface()
        flxOptions.Rows.Clear()
        ' Handlers are detached and the controls, all but the calendar panel, disposed before the
        ' tab is cleared, because Clear removes the controls without disposing them.
        For Each ctlItem As Control In tabRanges.Controls.Cast(Of Control).ToArray
            If ctlItem.Name.StartsWith("cmd") Then
                RemoveHandler ctlItem.Click, AddressOf RangeButtonClicked
            ElseIf ctlItem.Name.StartsWith("txtTR") Then
                RemoveHandler ctlItem.GotFocus, AddressOf RightTextBoxGotFocus
            End If
            If ctlItem IsNot pnlCalendar Then ctlItem.Dispose()
        Next
        tabRanges.Controls.Clear()
        ' The calendar panel is the one control that is kept, so it is put back after Clear
        ' removed it.
        tabRanges.Controls.Add(pnlCalendar)
        ' Clearing only detaches the pages; they live on as fields, and report selection adds back
        ' the ones it needs.
        tabsReportsPro.TabPages.Clear()
        cboPractice.Visible = True
        lblPractice.Visible = True
        cmdPreview.Enabled = False
        cmdPrint.Enabled = False
    End Sub

    
    ''' <summary>
    ''' Unchecks every practice; each change raises lstPractices_ItemCheck, which updates preview
    ''' and print.
    ''' </summary>
    Private Sub cmdNoneDatabases_Click(sender As System.Object, e As System.EventArgs) Handles cmdNoneDatabases.Click
        Dim ictr As Integer
        For ictr = 0 To lstPractices.Items.Count - 1
            lstPractices.SetItemChecked(ictr, False)
        Next
    End Sub

    ''' <summary>
    ''' Checks every practice; each change raises lstPractices_ItemCheck, which updates preview and
    ''' print.
    ''' </summary>
    Private Sub cmdAllDatabases_Click(sender As System.Object, e As System.EventArgs) Handles cmdAllDatabases.Click
        Dim ictr As Integer
        For ictr = 0 To lstPractices.Items.Count - 1
            lstPractices.SetItemChecked(ictr, True)
        Next
    End Sub

    ''' <summary>
    ''' Only a calendar cell (Tag 2) in the left lookup column acts here, by placing the calendar
    ''' panel and aiming it at the cell to its left.
    ''' </summary>
    Private Sub flxOptions_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles flxOptions.CellContentClick
        Select Case e.ColumnIndex
            Case colLookup1.Index
                If flxOptions.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = 2 Then
                    ' For a calendar cell, the date goes to the cell on its left, and the panel
                    ' opens under the button image. No range box takes it then.
                    cellDate = flxOptions.Rows(e.RowIndex).Cells(e.ColumnIndex - 1)
                    txtDate = Nothing
                    pnlCalendar.Left = flxOptions.Rows(e.RowIndex).Cells(e.ColumnIndex).ContentBounds.Left
                    pnlCalendar.Top = flxOptions.Rows(e.RowIndex).Cells(e.ColumnIndex).ContentBounds.Bottom
                ElseIf flxOptions.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = 1 Then
                End If
            Case colLookup2.Index
        End Select

    End Sub

    Private Sub cal_DateSelected(sender As Object, e As System.Windows.Forms.DateRangeEventArgs) Handles cal.DateSelected
        ' The MM/dd/yyyy format pads the month and day to two digits, so the ten characters fill
        ' the 00/00/0000 mask. Opened from a grid cell, the calendar writes to that cell.
        If txtDate Is Nothing Then
            ' cellDate must already have been set by flxOptions_CellContentClick when the calendar
            ' is used this way.
            cellDate.Value = Format$(cal.SelectionStart, "MM/dd/yyyy")
            Exit Sub
        End If
        txtDate.Text = Format$(cal.SelectionStart, "MM/dd/yyyy")
        ' Focus returns to the box with its text selected, so typing replaces the chosen date.
        txtDate.Focus()
        txtDate.SelectAll()
    End Sub

    ''' <summary>
    ''' The calendar is hidden by moving its panel far off the left edge to x -1333 rather than
    ''' through Visible; to show it again, Left is set to a real position, as RangeButtonClicked and
    ''' flxOptions_CellContentClick do.
    ''' </summary>
    Private Sub cal_LostFocus(sender As Object, e As EventArgs) Handles cal.LostFocus
        pnlCalendar.Left = -1333
    End Sub

    Private Sub flxOptions_GotFocus(sender As Object, e As EventArgs) Handles flxOptions.GotFocus
        
        ' Clicking back into the grid hides the calendar in the same way.
        pnlCalendar.Left = -1333
    End Sub

    ''' <summary>
    ''' A Tab key moves to column 1 of the next row and wraps from the last row to row 0; with 6
    ''' rows, Tab on row 5 goes to row 0. Other keys are left alone.
    ''' </summary>
    Private Sub flxOptions_KeyPress(sender As Object, e As KeyPressEventArgs) Handles flxOptions.KeyPress
        Dim strKeys As String
        strKeys = vbTab
        If InStr(strKeys, e.KeyChar) = 1 Then
            If flxOptions.CurrentRow.Index = flxOptions.Rows.Count - 1 Then
                flxOptions.CurrentCell = flxOptions.Rows(0).Cells(1)
            Else
                flxOptions.CurrentCell = flxOptions.Rows(flxOptions.CurrentRow.Index + 1).Cells(1)
            End If
        End If
    End Sub

    
    ''' <summary>
    ''' Finds the button's box from the button's own name: Substring(3) of cmdDL3 is DL3, so the box
    ''' is txtDL3 if it exists, otherwise txVDL3. The fourth character, D or T, chooses the calendar
    ''' or the lookup.
    ''' </summary>
    Private Sub RangeButtonClicked(sender As System.Object, e As System.EventArgs)
        Dim cmd As Button
        Dim ictr As Integer
        Dim strSQL As String = ""
        cmd = CType(sender, Button)
        If cmd.Name.Substring(3, 1) = "D" Then
            If tabRanges.Controls.IndexOfKey("txt" & cmd.Name.Substring(3)) > -1 Then
                txtDate = CType(tabRanges.Controls.Item("txt" & cmd.Name.Substring(3)), MaskedTextBox)
                ' The calendar opens on the box's current date only when IsReallyDate accepts the
                ' text; otherwise it keeps its last selection.
                If IsReallyDate(txtDate.Text) = True Then
                    cal.SelectionStart = txtDate.Text
                End If
                ' The panel is right-aligned with the box and placed just under the button, and
                ' txtDate stays set so that cal_DateSelected writes back to this box.
                pnlCalendar.Left = txtDate.Right - pnlCalendar.Width
                pnlCalendar.Top = cmd.Bottom
            Else
                txtDate = CType(tabRanges.Controls.Item("txV" & cmd.Name.Substring(3)), MaskedTextBox)
                If IsReallyDate(txtDate.Text) = True Then
                    cal.SelectionStart = txtDate.Text
                End If
                pnlCalendar.Left = txtDate.Right - pnlCalendar.Width
                pnlCalendar.Top = cmd.Bottom
            End If
        ElseIf cmd.Name.Substring(3, 1) = "T" Then
            Dim txt As TextBox
            If tabRanges.Controls.IndexOfKey("txt" & cmd.Name.Substring(3)) > -1 Then
                txt = CType(tabRanges.Controls.Item("txt" & cmd.Name.Substring(3)), TextBox)
            Else
                txt = CType(tabRanges.Controls.Item("txV" & cmd.Name.Substring(3)), TextBox)
            End If
            ' A text button with an empty Tag has no lookup SQL and does nothing.
            If cmd.Tag.ToString <> "" Then
                ' For a multi-practice report the lookup SQL is rewritten once for each checked
                ' practice, and the copies are joined by UNION, which also drops duplicate rows;
                ' with practices A and B checked, the result is the A query, UNION, then the B
                ' query, each on its own line.
                If tblReports.Rows(cboReport.SelectedIndex).Item("MULTIPRACTICE").ToString = "1" Then
                    If lstPractices.CheckedItems.Count = 0 Then
                        MsgBox("You cannot use the lookup function without selecting at least one practice")
                        Exit Sub
                    Else
                        For ictr = 0 To lstPractices.CheckedItems.Count - 1
                            If ictr = 0 Then
                                strSQL = IntegratePracticeToSQL(cmd.Tag.ToString, sPracticeDBNames(lstPractices.CheckedIndices.Item(ictr)))
                            Else
                                strSQL = strSQL & vbCrLf & "UNION" & vbCrLf & IntegratePracticeToSQL(cmd.Tag.ToString, sPracticeDBNames(lstPractices.CheckedIndices.Item(ictr)))
                            End If
                        Next
                        ' The lookup dialog reads its query from gloLookupSQL and leaves its
                        ' answer in gloLookupResult; these globals are how the two forms exchange
                        ' data here.
                        gloLookupSQL = strSQL
                    End If
                Else
                    If cboPractice.SelectedIndex < 0 Then
                        MsgBox("You can only use the lookup feature if you select a practice")
                        Exit Sub
                    Else
                        gloLookupSQL = IntegratePracticeToSQL(cmd.Tag.ToString, sPracticeDBNames(cboPractice.SelectedIndex))
                    End If
                End If
                frmLookupReportsPro.ShowDialog()
                ' An empty result keeps the box's current text.
                If gloLookupResult <> "" Then
                    txt.Text = gloLookupResult
                End If
            End If
        End If
    End Sub

    Private Function IntegratePracticeToSQL(sSourceSQL As String, sPracticeName As String) As String
        Dim intFrom As Integer
        Dim strSQL As String
        ' Upper-casing makes the placeholder and FROM matches ignore case, but it also changes the
        ' case of any literals in the query; the practice name is added afterwards and keeps its
        ' own case.
        sSourceSQL = sSourceSQL.ToUpper
        If sSourceSQL.Contains("@PRACTICEDBNAME") Then Return sSourceSQL.Replace("@PRACTICEDBNAME", sPracticeName)
        ' Only the first " FROM " with a space on each side counts, so a FROM at the start of a
        ' line or after a tab is not found, and the result is then an empty string.
        intFrom = sSourceSQL.IndexOf(" FROM ")
        If intFrom = -1 Then Return ""
        strSQL = sSourceSQL.Substring(intFrom + 6).Trim
        ' The name is bracketed with any ] doubled and followed by .dbo.; for example "select code
        ' from codes" for practice Main becomes "SELECT CODE FROM [Main].dbo.CODES".
        Return sSourceSQL.Substring(0, intFrom + 6) & "[" & Replace(sPracticeName, "]", "]]") & "].dbo." & strSQL
    End Function

    
    ''' <summary>
    ''' Once a report is chosen and a practice is picked in the combo or checked in the list,
    ''' preview and print follow ReportFileUsable; the Excel button needs only the practice.
    ''' </summary>
    Private Sub cboPractice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPractice.SelectedIndexChanged
        If lstPractices.CheckedItems.Count > 0 Or cboPractice.SelectedIndex > -1 Then
            If cboReport.SelectedIndex > -1 Then
                If ReportFileUsable() Then
                    cmdPreview.Enabled = True
                    cmdPrint.Enabled = True
                Else
                    cmdPreview.Enabled = False
                    cmdPrint.Enabled = False
                End If
            End If
            cmdExcel.Enabled = True
        Else
            cmdPreview.Enabled = False
            cmdPrint.Enabled = False
            cmdExcel.Enabled = False
        End If
    End Sub

    
    ''' <summary>
    ''' True when the chosen report's stored file is longer than 5 bytes, the rule for preview and
    ''' print.
    ''' </summary>
    Private Function ReportFileUsable() As Boolean
        ' OrElse keeps the row lookup from running when no report is chosen, since an index of -1
        ' would be out of range.
        If cboReport.SelectedIndex < 0 OrElse IsDBNull(tblReports.Rows(cboReport.SelectedIndex).Item("Report_File_Data")) Then Return False
        Return CType(tblReports.Rows(cboReport.SelectedIndex).Item("Report_File_Data"), Byte()).Length > 5
    End Function

    Private Sub lstPractices_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles lstPractices.ItemCheck
        ' CheckedItems does not hold this change yet, so it is counted from the event. As on report
        ' selection, a usable report file is needed too.
        If (lstPractices.CheckedItems.Count + If(e.NewValue = CheckState.Checked, 1, 0) - If(e.CurrentValue = CheckState.Checked, 1, 0) > 0 Or cboPractice.SelectedIndex > -1) AndAlso ReportFileUsable() Then
            cmdPreview.Enabled = True
            cmdPrint.Enabled = True
        Else
            cmdPreview.Enabled = False
            cmdPrint.Enabled = False
        End If
    End Sub

    
    Private Sub cmdPreview_Click(sender As System.Object, e As System.EventArgs) Handles cmdPreview.Click
        ' Passes the Preview mode and no output file; the CSV export passes a file name instead.
        RunReport("Preview", "")
    End Sub

    ''' <summary>
    ''' Opens the connection named in the program's settings, creates the program's database on
    ''' first use, then lists the practices and the reports.
    ''' </summary>
    Private Sub frmReportsPro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim listPractices As New List(Of String)
        Dim blnFound As Boolean = False
        ' The shared data folder comes from the SharedDataFolder setting, falls back to the temp
        ' folder when that is empty, and always ends with a separator so file names can be
        ' appended directly.
        gloSharedDataFolder = Configuration.ConfigurationManager.AppSettings("SharedDataFolder")
        If gloSharedDataFolder = "" Then gloSharedDataFolder = IO.Path.GetTempPath()
        If Not gloSharedDataFolder.EndsWith(IO.Path.DirectorySeparatorChar) Then gloSharedDataFolder &= IO.Path.DirectorySeparatorChar
        Try
            ' Every database on the server except the program's own and a fixed list of system and
            ' shared ones is offered as a practice, in name order; finding the program's own
            ' database only sets blnFound.
            cnSQL = New SqlConnection(Configuration.ConfigurationManager.ConnectionStrings("ReportsPro").ConnectionString)
            cnSQL.Open()
            Using cmd As New SqlCommand("SELECT name FROM sys.databases ORDER BY name", cnSQL)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    Do While dr.Read
                        Select Case dr.Item("name").ToString
                            Case gloReportsProDBName
                                blnFound = True
                            Case "master", "tempdb", "model", "msdb", "Lytec SharedData"
                            Case Else
                                listPractices.Add(dr.Item("name").ToString)
                        End Select
                    Loop
                End Using
            End Using
            ' The schema script runs only when the program's database is missing; afterwards the
            ' connection stays on that database for the report tables read next.
            If Not blnFound Then CreateReportsProDatabase()
            cnSQL.ChangeDatabase(gloReportsProDBName)
        Catch ex As Exception
            ' Any connection or setup error is shown, and the form stays open with no practices or
            ' reports listed.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' The stored licence (the last SETTINGS row, as frmSettings reads it) must pass the
        ' activation check; otherwise the licensing dialog must close with OK, or the program ends.
        Dim sSerial As String = "", sKey As String = ""
        For Each row As DataRow In LoadTable("SELECT * FROM SETTINGS").Rows
            sSerial = row.Item("SERIAL").ToString
            sKey = row.Item("ACTIVATION_KEY").ToString
        Next
        GetRegisteredNameAndVersion()
        If Not CheckAK(gloRegisteredName, sSerial, sKey, "") Then
            Dim result As DialogResult = frmSettings.ShowDialog()
            ' A dialog is only hidden when it closes, so it is disposed once it has answered.
            frmSettings.Dispose()
            If result <> DialogResult.OK Then
                ' Closing from Load ends this form when the licence stays unresolved.
                Me.Close()
                Exit Sub
            End If
        End If
        ' The database name is also the name shown, and the three lists share one order.
        sPracticeDBNames = listPractices.ToArray
        cboPractice.Items.AddRange(sPracticeDBNames)
        lstPractices.Items.AddRange(sPracticeDBNames)
        LoadReports()
    End Sub

    ''' <summary>
    ''' Runs the schema script shipped beside the program, one GO batch at a time, on the setup
    ''' panel. The first line of each batch is the step shown.
    ''' </summary>
    Private Sub CreateReportsProDatabase()
        ' The script is split on lines holding only GO, the batch separator that SqlCommand does
        ' not understand itself; Multiline makes ^ and $ match at each line.
        Dim sBatches() As String = System.Text.RegularExpressions.Regex.Split(IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "ReportsProSchema.sql")).Trim, "^GO\s*$", System.Text.RegularExpressions.RegexOptions.Multiline)
        ' The setup panel is shown by moving it onto the main panel's position and is hidden again
        ' at -1333, the same off-screen method the calendar uses.
        pnlSetup.Left = pnlMain.Left
        progBar.Maximum = sBatches.Length
        For Each sBatch As String In sBatches
            ' The step name is the batch's first line trimmed of spaces, dashes and carriage
            ' returns, so a leading "-- Create tables" comment shows as Create tables.
            lstStatus.Items.Add(sBatch.Trim.Split(ControlChars.Lf)(0).Trim(" "c, "-"c, ControlChars.Cr))
            ' Refresh paints the new step before the blocking query starts, since no messages are
            ' processed during the loop.
            pnlSetup.Refresh()
            Using cmd As New SqlCommand(sBatch, cnSQL)
                ' A failing batch throws out of the loop to the handler in frmReportsPro_Load,
                ' leaving the panel on screen and the later batches unrun.
                cmd.ExecuteNonQuery()
            End Using
            ' Maximum equals the batch count, so the bar is full after the last batch.
            progBar.Value += 1
        Next
        pnlSetup.Left = -1333
    End Sub

    ''' <summary>
    ''' Lists the reports in display order; tmrSetReport then chooses the first.
    ''' </summary>
    Public Sub LoadReports()
        ' The combo is filled in the table's order, so its index stays equal to the row index that
        ' every handler uses.
        tblReports = LoadTable("SELECT * FROM CUSTOM_REPORTS ORDER BY DISPLAY_ORDER")
        cboReport.Items.Clear()
        For Each row As DataRow In tblReports.Rows
            cboReport.Items.Add(row.Item("Report_Name").ToString)
        Next
        tmrSetReport.Enabled = True
    End Sub

    Private Sub cmdCSV_Click(sender As Object, e As EventArgs) Handles cmdCSV.Click
        ' A cancelled dialog keeps the last file name, so only OK runs the export.
        If cdlSaveCSVAs.ShowDialog() = DialogResult.OK AndAlso cdlSaveCSVAs.FileName <> "" Then
            RunReport("CSV", cdlSaveCSVAs.FileName)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the administration window on the chosen report, then lists the reports again.
    ''' </summary>
    Private Sub mnuReportAdmin_Click(sender As Object, e As EventArgs) Handles mnuReportAdmin.Click
        gloFormLoadModifier = ""
        ' The admin window reads the chosen REPORTID from gloFormLoadModifier, which is empty when
        ' no report is chosen.
        If cboReport.SelectedIndex > -1 Then gloFormLoadModifier = tblReports.Rows(cboReport.SelectedIndex).Item("REPORTID").ToString
        frmReportsProAdmin.ShowDialog()
        ' Reloading replaces tblReports and the combo items, so the list reflects the table as it
        ' stands once the dialog closes.
        LoadReports()
    End Sub

End Class
