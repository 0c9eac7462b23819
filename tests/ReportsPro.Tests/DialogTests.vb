Imports Xunit

Namespace Tests
    ''' <summary>
    ''' The licensing dialog and the insurance filter dialog, each shown on the program's
    ''' connection.
    ''' </summary>
    Public Class DialogTests
        ''' <summary>Starts behind the licensing dialog, then opens a new one.</summary>
        Private Function ShowSettings() As frmSettings
            ' StartMain runs the program's start first, so the dialog opened next reads its fields
            ' from the database and settings row that the start left in place.
            StartMain()
            ' My.Forms hands back a new default instance once the earlier one has been closed and
            ' disposed, so each call opens a fresh dialog that loads its fields again.
            My.Forms.frmSettings.Show()
            Pump(100)
            Return My.Forms.frmSettings
        End Function

        ''' <summary>
        ''' The dialog is checked twice: first with no registered name, then with one saved, because
        ''' the name box changes with that row.
        ''' </summary>
        <Fact>
        Public Sub Settings_LoadsTheRegisteredNameAndTheSettingsRow()
            Reports()
            ' With no row in the shared-data registration table, the dialog has no name to show,
            ' so the name box stays blank and can be edited.
            Sql("DELETE FROM [Lytec SharedData].[dbo].[rginf]")
            ' The dialog fills the serial and key boxes from this row of SETTINGS.
            Sql("INSERT INTO [ReportsPro].[dbo].[SETTINGS] ([SERIAL],[ACTIVATION_KEY],[SYSTEM_PW]) VALUES ('SN-0000001', 'KEY-0000001', '')")
            Dim frm As frmSettings = ShowSettings()
            Assert.Equal("", frm.txtRegName.Text)
            Assert.True(frm.txtRegName.Enabled)
            Assert.Equal("SN-0000001", frm.txtSerial.Text)
            Assert.Equal("KEY-0000001", frm.txtActivationKey.Text)
            CloseAll()

            ' The current time goes in as @p0 for the register date. The dialog then shows the
            ' name and locks the box so it can't be edited.
            Sql("INSERT INTO [Lytec SharedData].[dbo].[rginf] ([Register Name],[Register Date]) VALUES ('Selrabex Clinic', @p0)", Now)
            frm = ShowSettings()
            Assert.Equal("Selrabex Clinic", frm.txtRegName.Text)
            Assert.False(frm.txtRegName.Enabled)
            ' Click calls the form's handler by name. The copy button puts the registered name on
            ' the clipboard.
            Click(frm, "cmdCopy_Click")
            Assert.Equal("Selrabex Clinic", Clipboard.GetText())
        End Sub

        <Fact>
        Public Sub Settings_RefusesEveryKeyAndSavesNothing()
            Reports()
            Sql("DELETE FROM [Lytec SharedData].[dbo].[rginf]")
            Dim frm As frmSettings = ShowSettings()
            frm.txtRegName.Text = "Selrabex Clinic"
            frm.txtSerial.Text = "SN-1234567"
            frm.txtActivationKey.Text = "AK-1234567"
            ' The key box starts without the LightGreen back color. The next test shows that OK
            ' goes on once the box has that color.
            Assert.NotEqual(Color.LightGreen, frm.txtActivationKey.BackColor)
            Click(frm, "cmdOK_Click")
            Assert.Equal({"You must enter a valid serial number and activation key to continue..."}, Messages)
            ' The refusal writes nothing. No SETTINGS row has the typed serial, and no registered
            ' name is saved.
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM [ReportsPro].[dbo].[SETTINGS] WHERE [SERIAL] = 'SN-1234567'")))
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM [Lytec SharedData].[dbo].[rginf]")))
        End Sub

        <Fact>
        Public Sub Settings_AcceptedKeySavesTheSettingsAndTheName()
            Reports()
            Sql("DELETE FROM [Lytec SharedData].[dbo].[rginf]")
            Dim frm As frmSettings = ShowSettings()
            frm.txtRegName.Text = "Selrabex Clinic"
            frm.txtSerial.Text = "SN-1234567"
            frm.txtActivationKey.Text = "AK-1234567"
            ' The test begins behind the activation check, which no key passes.
            frm.txtActivationKey.BackColor = Color.LightGreen
            Click(frm, "cmdOK_Click")
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            Assert.Equal("SN-1234567", Sql("SELECT [SERIAL] FROM [ReportsPro].[dbo].[SETTINGS] WHERE [ACTIVATION_KEY] = 'AK-1234567'"))
            Dim sPassword As String = Sql("SELECT [SYSTEM_PW] FROM [ReportsPro].[dbo].[SETTINGS]").ToString
            ' The saved SYSTEM_PW is Base64 text that decodes to 32 bytes. Only the length is
            ' checked, not the content.
            Assert.Equal(32, Convert.FromBase64String(sPassword).Length)
            Assert.Equal("Selrabex Clinic", Sql("SELECT [Register Name] FROM [Lytec SharedData].[dbo].[rginf]"))
            Sql("DELETE FROM [Lytec SharedData].[dbo].[rginf]")
        End Sub

        <Fact>
        Public Sub Filters_LoadTheCodesAndAddOnlyKnownOnes()
            Reports()
            StartMain()
            Dim frm As frmFiltersAndOptions = My.Forms.frmFiltersAndOptions
            frm.Show()
            Pump(100)
            ' Each box's autocomplete list holds the codes from the program's tables, in the order
            ' shown.
            Assert.Equal({"AET", "BCBS", "MCR"}, frm.txtInsurance.AutoCompleteCustomSource.Cast(Of String))
            Assert.Equal({"COM", "GOV"}, frm.txtInsuranceCategory.AutoCompleteCustomSource.Cast(Of String))
            frm.txtInsurance.Text = "AET"
            ' Enter in the insurance box opens a second box to its right for adding codes.
            Invoke(frm, "txtInsurance_KeyDown", frm.txtInsurance, New KeyEventArgs(Keys.Enter))
            Assert.True(frm.txtInsuranceAdd.Visible)
            Assert.True(frm.txtInsuranceAdd.Left > frm.txtInsurance.Left)
            ' F7 adds the typed code. "B,CBS" is added as BCBS once its comma is dropped, and ZZZ
            ' adds nothing because no such code exists. Added codes are joined with ", ".
            For Each sCode As String In {"B,CBS", "ZZZ"}
                frm.txtInsuranceAdd.Text = sCode
                Invoke(frm, "txtInsuranceAdd_KeyDown", frm.txtInsuranceAdd, New KeyEventArgs(Keys.F7))
            Next
            Assert.Equal("AET, BCBS", frm.txtInsurance.Text)
            frm.txtInsuranceAdd.Text = "MCR"
            ' Leaving the add box also adds its code and then hides the box.
            Invoke(frm, "txtInsuranceAdd_LostFocus", frm.txtInsuranceAdd, EventArgs.Empty)
            Assert.Equal("AET, BCBS, MCR", frm.txtInsurance.Text)
            Assert.False(frm.txtInsuranceAdd.Visible)
        End Sub
    End Class
End Namespace
