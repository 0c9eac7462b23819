Imports System.Data.SqlClient
Public Class frmSettings
    Dim blnSettingsExist As Boolean = False

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'First thing we check is the activation key.  If this is not valid you should not get past here...
        If txtActivationKey.BackColor <> Color.LightGreen Then
            ' The green background set in txtActivationKey_TextChanged is the only validity flag;
            ' it is reset on every key edit, so only a key that passed CheckAK reaches the save.
            MsgBox("You must enter a valid serial number and activation key to continue...")
            Exit Sub
        End If

        ' Deleting before inserting keeps SETTINGS at one row, which is what Load reads back.
        Using cmdSettings As New SqlCommand("DELETE FROM SETTINGS;" & vbCrLf & "INSERT INTO [SETTINGS] ([SERIAL],[ACTIVATION_KEY],[SYSTEM_PW]) VALUES (@SERIAL, @ACTIVATION_KEY,@SYSTEM_PW)", cnSQL)
            cmdSettings.Parameters.AddWithValue("SERIAL", txtSerial.Text)
            cmdSettings.Parameters.AddWithValue("ACTIVATION_KEY", txtActivationKey.Text)
            ' SYSTEM_PW is always rewritten as the encrypted literal "EMPTY", replacing any
            ' earlier value.
            cmdSettings.Parameters.AddWithValue("SYSTEM_PW", AES_Encrypt("EMPTY", gloAESPassword))
            Try
                ' A failed save only shows the message; the dialog still closes with OK.
                cmdSettings.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using

        ' txtRegName is enabled only when Load found no registered name, so a name is inserted
        ' only when none was recorded.
        If txtRegName.Enabled = True And txtRegName.Text <> "" Then
            'If the regisered name is still enabled in the DB we want to update the registered user in the sharedData database. 
            Using cmdRegName As New SqlCommand("INSERT INTO [Lytec SharedData].[dbo].[rginf] ([Register Name],[Register Date]) VALUES (@RegName, @RegDate)", cnSQL)
                cmdRegName.Parameters.AddWithValue("@RegName", txtRegName.Text)
                cmdRegName.Parameters.AddWithValue("@RegDate", Now)
                Try
                    cmdRegName.ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End Using
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        'We want to easilly allow a user to copy the registered name IF IT EXISTS
        Clipboard.Clear()
        ' The clipboard was cleared first, so an empty name leaves it empty rather than holding
        ' old text.
        If Me.txtRegName.Text <> "" Then
            Clipboard.SetText(Me.txtRegName.Text)
        End If
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills gloRegisteredName, which the next line reads.
        GetRegisteredNameAndVersion()
        Me.txtRegName.Text = gloRegisteredName
        If Me.txtRegName.Text.Length = 0 Then
            'If there is a Register Name that exists, it is read only, otherwise it is an editable area.
            Me.txtRegName.Enabled = True
        Else
            Me.txtRegName.Enabled = False
        End If
        Using cmdSettings As New SqlClient.SqlCommand("SELECT * FROM SETTINGS", cnSQL)
            Try
                Using drSettings As SqlClient.SqlDataReader = cmdSettings.ExecuteReader
                    If drSettings.HasRows Then
                        blnSettingsExist = True
                        ' With several rows, the last row read wins.
                        While drSettings.Read
                            Me.txtSerial.Text = drSettings.Item("SERIAL").ToString
                            Me.txtActivationKey.Text = drSettings.Item("ACTIVATION_KEY").ToString
                        End While
                    End If
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using

    End Sub

    Private Sub txtActivationKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtActivationKey.TextChanged
        txtActivationKey.BackColor = Color.FromKnownColor(KnownColor.Window)
        ' Both serial and key need at least 7 characters; a 6-character key is never checked.
        If txtRegName.Text <> "" And txtSerial.Text.Length > 6 And txtActivationKey.Text.Length > 6 Then
            'We want to begin to check validity of the two items we will receive from the vendor.
            Dim blnActivationKeyAccepted As Boolean = False
            blnActivationKeyAccepted = CheckAK(txtRegName.Text, txtSerial.Text, txtActivationKey.Text, "")
            If blnActivationKeyAccepted Then
                'If the end user enters a valid serial number with ACCEPTED registered name, we will allow the program to continue to execute and run.
                'Once the user enters this information and presses OK we will ensure the database exists and then store these licencing options
                txtActivationKey.BackColor = Color.LightGreen
            End If
        End If
    End Sub
End Class
