Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' The globals and helpers that the forms share.
''' </summary>
Module modGlobals
    ''' <summary>
    ''' The one connection the forms share; it is left on gloReportsProDBName between uses.
    ''' </summary>
    Public cnSQL As SqlConnection
    Public gloReportsProDBName As String = "ReportsPro"
    ''' <summary>
    ''' Where report files are written before they are shown; ends with a path separator.
    ''' </summary>
    Public gloSharedDataFolder As String
    Public gloRptFileName As String = ""
    ''' <summary>
    ''' Report parameters, each "name Chr(30) value".
    ''' </summary>
    Public gloRptParameters() As String
    ''' <summary>
    ''' 0 shows the report, 1 exports it to disk, 2 prints it.
    ''' </summary>
    Public gloRptOutputMethod As Integer
    Public gloRptExportFormat As Integer
    Public gloRptExportFileName As String = ""
    Public dsReport As DataSet
    ''' <summary>
    ''' A record key (or text) handed to a form before it opens.
    ''' </summary>
    Public gloFormLoadModifier As String = ""
    Public gloLookupSQL As String = ""
    ''' <summary>
    ''' A lookup's pick; packed values are separated by Chr(30). Empty when cancelled.
    ''' </summary>
    Public gloLookupResult As String = ""
    Public gloLookupFile As String = ""
    Public gloRegisteredName As String = ""
    Public gloAESPassword As String = "<AES_PASSWORD>"

    ''' <summary>
    ''' True only for a whole valid date typed in a 00/00/0000 mask, such as "01/15/2024".
    ''' </summary>
    Public Function IsReallyDate(ByVal sText As String) As Boolean
        Return Date.TryParseExact(sText, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Nothing)
    End Function

    ''' <summary>
    ''' AES with a key hashed from the password; the random IV leads the Base64 text.
    ''' </summary>
    Public Function AES_Encrypt(ByVal sInput As String, ByVal sPassword As String) As String
        Using aes As Aes = Aes.Create(), sha As SHA256 = SHA256.Create()
            aes.Key = sha.ComputeHash(Text.Encoding.UTF8.GetBytes(sPassword))
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(sInput)
            Dim cipher() As Byte = aes.CreateEncryptor().TransformFinalBlock(bytes, 0, bytes.Length)
            Return Convert.ToBase64String(aes.IV.Concat(cipher).ToArray())
        End Using
    End Function

    Public Sub GetRegisteredNameAndVersion()
        gloRegisteredName = ""
        Using cmd As New SqlCommand("SELECT [Register Name] FROM [Lytec SharedData].[dbo].[rginf]", cnSQL)
            Try
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then gloRegisteredName = dr.Item("Register Name").ToString
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The vendor's activation check is not in these files and no key may be made for it, so this
    ''' refuses every key.
    ''' </summary>
    Public Function CheckAK(ByVal sName As String, ByVal sSerial As String, ByVal sKey As String, ByVal sExtra As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Moves the current row by iOffset (negative is up), within the grid, and keeps it current.
    ''' </summary>
    Public Sub MoveRow(ByVal iOffset As Integer, ByVal flx As DataGridView)
        If flx.CurrentCell Is Nothing Then Exit Sub
        Dim iFrom As Integer = flx.CurrentCell.RowIndex
        Dim iCol As Integer = flx.CurrentCell.ColumnIndex
        Dim iTo As Integer = Math.Max(0, Math.Min(iFrom + iOffset, flx.Rows.Count - 1))
        If iTo = iFrom Then Exit Sub
        Dim row As DataGridViewRow = flx.Rows(iFrom)
        flx.Rows.RemoveAt(iFrom)
        flx.Rows.Insert(iTo, row)
        flx.CurrentCell = flx.Rows(iTo).Cells(iCol)
    End Sub

    ''' <summary>
    ''' Writes the table as WriteCSVFileDirectFromDatabase writes a reader, then opens the file.
    ''' </summary>
    Public Function WriteCSVFile(ByVal pTable As DataTable, ByVal pFileName As String, ByVal sepChar As String) As Boolean
        Using writer As New StreamWriter(pFileName)
            writer.WriteLine(String.Join(sepChar, pTable.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each row As DataRow In pTable.Rows
                writer.WriteLine(String.Join(sepChar, row.ItemArray.Select(Function(v) """" & v.ToString.Replace("""", """""") & """")))
            Next
        End Using
        Try
            System.Diagnostics.Process.Start(pFileName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Opening CSV File")
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Runs a query on cnSQL into a table; an error shows its message and leaves it empty.
    ''' </summary>
    Public Function LoadTable(ByVal sSQL As String) As DataTable
        Dim tbl As New DataTable
        Using cmd As New SqlCommand(sSQL, cnSQL)
            Try
                Using dr As SqlDataReader = cmd.ExecuteReader
                    tbl.Load(dr)
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        Return tbl
    End Function
End Module
