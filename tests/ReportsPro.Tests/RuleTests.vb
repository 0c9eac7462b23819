Imports Xunit

Namespace Tests
    ''' <summary>
    ''' The rules the main window's jobs rest on: how the report SQL is cleaned, narrowed and
    ''' pointed at a practice.
    ''' </summary>
    Public Class RuleTests
        ''' <summary>
        ''' The runner creates a new instance of this class for each test, so each test gets its own
        ''' fresh form.
        ''' </summary>
        Private ReadOnly frm As New frmReportsPro

        ''' <summary>
        ''' Ui.Invoke finds the routine by name whether it is private or public. The name must match
        ''' a single method. It rethrows the routine's own exception, not the reflection wrapper.
        ''' </summary>
        Private Function Run(sName As String, ParamArray args() As Object) As Object
            Return Invoke(frm, sName, args)
        End Function

        <Fact>
        Public Sub CleanSQL_FlattensUppercasesAndDropsThePracticePrefix()
            ' Line breaks, tabs and doubled spaces collapse to single spaces, and "a,  b" becomes
            ' "A, B". The [@PracticeDBName].dbo. prefix drops, and '@PracticeName' vanishes,
            ' leaving "C = ".
            Assert.Equal("SELECT A, B FROM [X] WHERE ( C = ) ",
                Run("CleanSQL", "select a,  b" & vbCrLf & vbTab & "from [@PracticeDBName].dbo.[x] where (c = '@PracticeName')"))
        End Sub

        ''' <summary>
        ''' Conditions arrive as one string, each ending in "|". The trailing semicolon of the first
        ''' query is dropped.
        ''' </summary>
        <Fact>
        Public Sub InsertWhereClause2_PlacesEachConditionWhereItBelongs()
            ' Inside the subquery whose table the condition names.
            Assert.Equal("SELECT * FROM [A] WHERE [A].[ID] IN ( SELECT [B].[ID] FROM [B]  WHERE ([B].[D]>='1')) ORDER BY [A].[ID]",
                Run("InsertWhereClause2", "SELECT * FROM [A] WHERE [A].[ID] IN ( SELECT [B].[ID] FROM [B] ) ORDER BY [A].[ID];", " AND ([B].[D]>='1')|"))
            ' No WHERE yet: the first condition opens one, the next joins it.
            Assert.Equal("SELECT * FROM [A]  WHERE ([A].[D]>='1') AND ([A].[E]<='2')",
                Run("InsertWhereClause2", "SELECT * FROM [A] ", " AND ([A].[D]>='1')| AND ([A].[E]<='2')|"))
            ' Before the GROUP BY tail, after the existing WHERE.
            Assert.Equal("SELECT A, SUM(B) FROM [T] WHERE C=1  AND ([T].[D]>='1')GROUP BY A HAVING SUM(B) > 1",
                Run("InsertWhereClause2", "SELECT A, SUM(B) FROM [T] WHERE C=1 GROUP BY A HAVING SUM(B) > 1", " AND ([T].[D]>='1')|"))
        End Sub

        <Fact>
        Public Sub BuildWhereClause_CoversBothEndsOneEndAndQuotes()
            ' Two bounds share one parenthesised pair. A single bound gets a trailing space, and
            ' its apostrophe is doubled. No bounds, or no column, yield "".
            Assert.Equal(" AND ([T].[D]>='01/01/2024' AND [T].[D]<='02/01/2024')", Run("BuildWhereClause", "01/01/2024", "02/01/2024", "[T].[D]"))
            Assert.Equal(" AND ([T].[C]>='O''NEIL') ", Run("BuildWhereClause", "O'NEIL", "", "[T].[C]"))
            Assert.Equal(" AND ([T].[C]<='Z') ", Run("BuildWhereClause", "", "Z", "[T].[C]"))
            Assert.Equal("", Run("BuildWhereClause", "", "", "[T].[C]"))
            Assert.Equal("", Run("BuildWhereClause", "A", "B", ""))
        End Sub

        <Fact>
        Public Sub ReplaceVariables_NeedsBothNamesAndReplacesEveryUse()
            ' The second argument holds values, then names, split by Chr(30). " 65" is trimmed,
            ' the names match the uppercased SQL, and both uses of @AGEEND become 65.
            Assert.Equal("SELECT * FROM T WHERE A BETWEEN 18 AND 65 OR B < 65",
                Run("ReplaceVariables", "SELECT * FROM T WHERE A BETWEEN @AGESTART AND @AGEEND OR B < @AGEEND", "18" & Chr(30) & " 65" & Chr(30) & "@AgeStart" & Chr(30) & "@AgeEnd"))
            ' Two values but only one name leave the SQL unchanged.
            Assert.Equal("SELECT @AGESTART", Run("ReplaceVariables", "SELECT @AGESTART", "18" & Chr(30) & "65" & Chr(30) & "@AgeStart"))
        End Sub

        <Fact>
        Public Sub NumericOrBlank_KeepsOnlyNumbers()
            ' Surrounding spaces are trimmed, but a thousands separator makes the value blank.
            Assert.Equal("12.5", Run("NumericOrBlank", " 12.5 "))
            Assert.Equal("", Run("NumericOrBlank", "1,000"))
            Assert.Equal("", Run("NumericOrBlank", "AET"))
        End Sub

        <Fact>
        Public Sub GetTableName_ReadsBracketedSpacedAndPlainNames()
            ' A bracketed name may hold spaces. A plain name is bracketed, and its alias is
            ' dropped.
            Assert.Equal("[CHARGES]", Run("GetTableName", " [CHARGES] WHERE X = 1"))
            Assert.Equal("[INSURANCE CATEGORY]", Run("GetTableName", " [INSURANCE CATEGORY] C WHERE X = 1"))
            Assert.Equal("[CHARGES]", Run("GetTableName", " CHARGES C WHERE X = 1"))
        End Sub

        <Fact>
        Public Sub IntegratePracticeToSQL_NamesThePracticeOrQualifiesTheFrom()
            ' The placeholder takes the practice name. Without it, FROM is qualified and "]"
            ' doubles to "]]". SQL with no FROM gives "".
            Assert.Equal("SELECT CODE FROM [DEMO].DBO.INSURANCE", Run("IntegratePracticeToSQL", "select code from [@PracticeDBName].dbo.insurance", "DEMO"))
            Assert.Equal("SELECT CODE FROM [A]]B].dbo.INSURANCE", Run("IntegratePracticeToSQL", "select code from insurance", "A]B"))
            Assert.Equal("", Run("IntegratePracticeToSQL", "select 1", "DEMO"))
        End Sub
    End Class
End Namespace
