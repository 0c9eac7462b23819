' Builds a filter form where the user collects insurance codes into a comma-separated list. On
' load it reads insurance and insurance category codes from the database into autocomplete
' collections. Each collection is shared by a main text box and its companion add box. Pressing
' Enter in the insurance box shows the add box just right of the current text. A code typed there
' is appended only if it matches a loaded code: on Enter or F7 the box stays open for more, and on
' losing focus the box is hidden.
Imports System.Data.SqlClient

Public Class frmFiltersAndOptions

    ''' <summary>
    ''' Filled at load, these serve as autocomplete sources and as the list the add box checks
    ''' against; only the insurance and category collections are filled here.
    ''' </summary>
    Dim acsInsurances As AutoCompleteStringCollection
    Dim acsInsuranceTypes As AutoCompleteStringCollection
    Dim acsInsuranceCategory As AutoCompleteStringCollection
    Dim acsPatient As AutoCompleteStringCollection
    Dim acsPatientCode As AutoCompleteStringCollection
    Dim acsPatientType As AutoCompleteStringCollection
    Dim acsHoldCodes As AutoCompleteStringCollection
    Dim acsBillingStatusCodes As AutoCompleteStringCollection

    Private Sub frmFiltersAndOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        acsInsurances = New AutoCompleteStringCollection()
        ' Runs on the shared connection cnSQL without opening it, so it must already be open;
        ' otherwise the error is shown and the list stays empty.
        Using cmd As New SqlCommand("SELECT [CODE] FROM [SELRABEX LYTEC DEMO].dbo.INSURANCE ORDER BY CODE", cnSQL)

            Try

                Using dr As SqlDataReader = cmd.ExecuteReader

                    While dr.Read

                        acsInsurances.Add(dr(0).ToString)

                    End While

                End Using

            Catch ex As Exception
                ' A failed query only shows the message, leaving the collection empty or partial,
                ' so fewer codes will be accepted later.
                MsgBox(ex.Message)

            End Try

        End Using

        ' Both boxes share one collection, so suggestions and validation use the same codes.
        txtInsurance.AutoCompleteCustomSource = acsInsurances
        txtInsuranceAdd.AutoCompleteCustomSource = acsInsurances

        acsInsuranceCategory = New AutoCompleteStringCollection()
        Using cmd As New SqlCommand("SELECT [CODE] FROM [SELRABEX LYTEC DEMO].dbo.[Insurance Category] ORDER BY CODE", cnSQL)

            Try

                Using dr As SqlDataReader = cmd.ExecuteReader

                    While dr.Read

                        acsInsuranceCategory.Add(dr(0).ToString)

                    End While

                End Using

            Catch ex As Exception
                MsgBox(ex.Message)

            End Try

        End Using

        txtInsuranceCategory.AutoCompleteCustomSource = acsInsuranceCategory
        txtInsuranceCategoryAdd.AutoCompleteCustomSource = acsInsuranceCategory

    End Sub

    Private Sub txtInsurance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInsurance.KeyDown

        'Insurance
        If e.KeyCode = Keys.Enter Then
            txtInsuranceAdd.Text = ""
            txtInsuranceAdd.Visible = True
            ' Places the add box 20 pixels past the X position of the last character, so it
            ' appears to continue the list.
            txtInsuranceAdd.Left = txtInsurance.Left + txtInsurance.GetPositionFromCharIndex(txtInsurance.Text.Length - 1).X + 20
            txtInsuranceAdd.Focus()
        End If

    End Sub

    Private Sub txtInsurance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInsurance.KeyPress

    End Sub

    Private Sub txtInsurance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInsurance.TextChanged

    End Sub

    Private Sub txtInsuranceAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInsuranceAdd.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.F7 Then

            ' Commas are removed before the lookup, so "AET," is checked and appended as "AET" and
            ' cannot add an extra separator.
            If acsInsurances.Contains(txtInsuranceAdd.Text.Replace(",", "")) Then

                ' The first code is written bare and later ones get ", ", giving for example "AET,
                ' BCBS".
                If txtInsurance.Text.Trim <> "" Then
                    txtInsurance.Text = txtInsurance.Text & ", " & txtInsuranceAdd.Text.Replace(",", "")
                Else
                    txtInsurance.Text = txtInsuranceAdd.Text.Replace(",", "")
                End If
                ' The add box is cleared and moved after the new end but stays visible and
                ' focused, so several codes can be entered in a row.
                txtInsuranceAdd.Text = ""
                txtInsuranceAdd.Left = txtInsurance.Left + txtInsurance.GetPositionFromCharIndex(txtInsurance.Text.Length - 1).X + 20

            End If

        End If

    End Sub

    Private Sub txtInsuranceAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInsuranceAdd.LostFocus

        ' Unlike the key handler, this checks the text as typed, without removing commas.
        If Not txtInsuranceAdd.Text = "" And acsInsurances.Contains(txtInsuranceAdd.Text) Then
            If txtInsurance.Text.Trim <> "" Then
                txtInsurance.Text = txtInsurance.Text & ", " & txtInsuranceAdd.Text
            Else
                txtInsurance.Text = txtInsuranceAdd.Text
            End If

        End If

        ' The add box is cleared and hidden whether or not the text matched, so unmatched entries
        ' are discarded.
        txtInsuranceAdd.Text = ""
        txtInsuranceAdd.Visible = False

    End Sub

    Private Sub txtInsuranceAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInsuranceAdd.TextChanged

    End Sub
End Class
