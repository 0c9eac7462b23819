' Stand-in for SQL Server, used because none can run on these machines: rewrites the T-SQL forms
' that ReportsPro's own SQL (src/*.vb), its schema script and the seed use into MariaDB SQL.
Imports System.Text
Imports System.Text.RegularExpressions

Friend Module Translate
    Private Const Opt = RegexOptions.IgnoreCase Or RegexOptions.Singleline

    ' USE [db] / use db: what SqlConnection.ChangeDatabase sends.
    Public ReadOnly UseRx As New Regex("^\s*use\s+(\[(?:[^\]]|\]\])*\]|`[^`]*`|[^\s;]+)\s*;?\s*$", Opt)
    ' CREATE DATABASE [X]: its spelling is kept in master.dbcase for sys.databases (names are stored lower-case).
    Public ReadOnly CreateDbRx As New Regex("^(?:\s|--[^\n]*\n)*CREATE\s+DATABASE\s+(?:IF\s+NOT\s+EXISTS\s+)?(`(?:[^`]|``)*`|\w+)", Opt)

    Private ReadOnly Rules As (Rx As Regex, Rep As String)() = {
        (New Regex("IF\s+EXISTS\s*\(\s*SELECT\s+\*\s+FROM\s+sys\.views\s+WHERE\s+name\s*=\s*\x01\d+\x01\s*\)\s*DROP\s+VIEW\b", Opt), "DROP VIEW IF EXISTS"),  ' RunReport helper views (frmReportsPro.RunReport.vb)
        (New Regex("(?<=[\w`])\s*\.\s*(?:`dbo`|dbo)\s*\.\s*", Opt), "."),  ' db.dbo.table: IntegratePracticeToSQL, frmSettings, frmFiltersAndOptions, multi-practice reports
        (New Regex("(?<![\w`.])(?:`dbo`|dbo)\s*\.\s*", Opt), ""),  ' dbo.table / [dbo].[table]: schema script
        (New Regex("\bsys\s*\.\s*databases\b", Opt), "(SELECT COALESCE(c.name, s.SCHEMA_NAME) AS name FROM information_schema.SCHEMATA s LEFT JOIN master.dbcase c ON c.name = s.SCHEMA_NAME WHERE s.SCHEMA_NAME NOT IN ('information_schema','mysql','performance_schema','sys')) AS sysdb"),  ' practice/database list at program start
        (New Regex("\binformation_schema\s*\.\s*columns\s+WHERE\b", Opt), "information_schema.columns WHERE table_schema = DATABASE() AND"),  ' per-database column list (frmAddEditReportRanges)
        (New Regex("\bIDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", Opt), "AUTO_INCREMENT"),  ' schema script
        (New Regex("\bN?VARCHAR\s*\(\s*MAX\s*\)", Opt), "LONGTEXT"),  ' schema script
        (New Regex("\bVARBINARY\s*\(\s*MAX\s*\)", Opt), "LONGBLOB"),  ' schema script
        (New Regex("(?<![\w`])DATETIME(?![\w`(])", Opt), "DATETIME(3)")}  ' schema script: SQL Server DATETIME keeps milliseconds
    Private ReadOnly UsDate As New Regex("^(\d{1,2})/(\d{1,2})/(\d{4})$")

    Function ToMariaDb(sql As String) As String
        ' Hide string literals behind \x01n\x01, turn [ident] into `ident`, then apply the rules.
        Dim lits As New List(Of String), sb As New StringBuilder(), i = 0
        While i < sql.Length
            Dim c = sql(i)
            If c = "'"c Then
                Dim j = i + 1
                While j < sql.Length AndAlso (sql(j) <> "'"c OrElse (j + 1 < sql.Length AndAlso sql(j + 1) = "'"c))
                    j += If(sql(j) = "'"c, 2, 1)
                End While
                Dim lit = sql.Substring(i, Math.Min(j + 1, sql.Length) - i)
                ' 'MM/DD/YYYY' date literals from BuildWhereClause/ReplaceVariables (frmReportsPro.Export.vb/.RunReport.vb)
                Dim m = UsDate.Match(lit.Trim("'"c))
                If m.Success Then lit = $"'{m.Groups(3).Value}-{m.Groups(1).Value.PadLeft(2, "0"c)}-{m.Groups(2).Value.PadLeft(2, "0"c)}'"
                sb.Append(ChrW(1)).Append(lits.Count).Append(ChrW(1))
                lits.Add(lit)
                i = j + 1
            ElseIf c = "["c Then
                Dim j = i + 1, name As New StringBuilder()
                While j < sql.Length AndAlso (sql(j) <> "]"c OrElse (j + 1 < sql.Length AndAlso sql(j + 1) = "]"c))
                    name.Append(sql(j)) : j += If(sql(j) = "]"c, 2, 1)
                End While
                sb.Append("`"c).Append(name.ToString().Replace("`", "``")).Append("`"c)
                i = j + 1
            ElseIf c = "`"c OrElse c = """"c Then
                Dim j = sql.IndexOf(c, i + 1)
                If j < 0 Then j = sql.Length - 1
                sb.Append(sql, i, j - i + 1)
                i = j + 1
            Else
                sb.Append(c) : i += 1
            End If
        End While
        Dim s = sb.ToString()
        For Each r In Rules
            s = r.Rx.Replace(s, r.Rep)
        Next
        Return Regex.Replace(s, "\x01(\d+)\x01", Function(m) lits(Integer.Parse(m.Groups(1).Value)))
    End Function

    ' Name from [a]]b] / `a` / a.
    Function Unquote(n As String) As String
        If n.StartsWith("[") Then Return n.Substring(1, n.Length - 2).Replace("]]", "]")
        If n.StartsWith("`") Then Return n.Substring(1, n.Length - 2).Replace("``", "`")
        Return n
    End Function
End Module
