' Stand-in for the Oracle client (System.Data.OracleClient; no Oracle server here): rewrites the Oracle forms the program's SQL uses into SQLite.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace System.Data.OracleClient

    ''' <summary>
    ''' DECODE -> CASE, NVL -> IFNULL, and (+) outer joins over a comma FROM list -> LEFT JOIN.
    ''' Everything else (BETWEEN, MAX/SUM, GROUP BY, ORDER BY, ":NAME" parameters) is the same in SQLite.
    ''' </summary>
    Friend Module modOracleSql

        Friend Function FncToSqlite(ByVal strSQL As String) As String
            strSQL = FncDecode(strSQL)
            strSQL = Regex.Replace(strSQL, "\bNVL\s*\(", "IFNULL(", RegexOptions.IgnoreCase)
            If strSQL.Contains("(+)") Then strSQL = FncOuterJoin(strSQL)
            Return strSQL
        End Function

        ''' <summary>
        ''' DECODE(x, s1, r1, ..., d) -> CASE WHEN (x) IS (s1) THEN r1 ... ELSE d END. IS matches NULL only
        ''' to NULL, as Oracle's DECODE does, so DECODE(F.SUB,0,' ',...) falls through when F.SUB is NULL.
        ''' The last DECODE is rewritten first, so its arguments never hold another DECODE.
        ''' </summary>
        Private Function FncDecode(ByVal strSQL As String) As String
            Const C_DECODE As String = "\bDECODE\s*\("
            Dim mtcDecode As Match = Regex.Match(strSQL, C_DECODE, RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)
            Do While mtcDecode.Success
                Dim lstArg As New List(Of String)
                Dim intClose As Integer = FncSplitArgs(strSQL, mtcDecode.Index + mtcDecode.Length, lstArg)
                Dim sbCase As New StringBuilder("CASE")
                For i As Integer = 1 To lstArg.Count - 2 Step 2
                    sbCase.Append(" WHEN (" & lstArg(0) & ") IS (" & lstArg(i) & ") THEN " & lstArg(i + 1))
                Next
                If lstArg.Count Mod 2 = 0 Then sbCase.Append(" ELSE " & lstArg(lstArg.Count - 1))
                sbCase.Append(" END")
                strSQL = strSQL.Substring(0, mtcDecode.Index) & sbCase.ToString() & strSQL.Substring(intClose + 1)
                mtcDecode = Regex.Match(strSQL, C_DECODE, RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)
            Loop
            Return strSQL
        End Function

        ''' <summary>
        ''' Splits the argument list starting at intStart (just after its "(") on top-level commas,
        ''' skipping quoted text and nested brackets. Returns the index of the closing ")".
        ''' </summary>
        Private Function FncSplitArgs(ByVal strSQL As String, ByVal intStart As Integer, ByVal lstArg As List(Of String)) As Integer
            Dim intDepth As Integer = 0
            Dim blnQuote As Boolean = False
            Dim intFrom As Integer = intStart
            For i As Integer = intStart To strSQL.Length - 1
                Dim chrWk As Char = strSQL(i)
                If chrWk = "'"c Then blnQuote = Not blnQuote
                If blnQuote Then Continue For
                If chrWk = "("c Then
                    intDepth += 1
                ElseIf chrWk = ")"c AndAlso intDepth > 0 Then
                    intDepth -= 1
                ElseIf intDepth = 0 AndAlso (chrWk = ","c OrElse chrWk = ")"c) Then
                    lstArg.Add(strSQL.Substring(intFrom, i - intFrom).Trim())
                    intFrom = i + 1
                    If chrWk = ")"c Then Return i
                End If
            Next
            Throw New ArgumentException("DECODE の括弧が閉じていません: " & strSQL)
        End Function

        ''' <summary>
        ''' SELECT ... FROM t1 a1, t2 a2 ... WHERE c1 AND c2 ... [GROUP BY ...] [ORDER BY ...]:
        ''' every condition naming alias.col(+) moves, without the (+), into the ON clause of that
        ''' alias, which becomes LEFT JOIN table alias ON (...) after the remaining comma-joined
        ''' tables. The other conditions stay in WHERE. Conditions are split on AND, except the AND
        ''' of BETWEEN x AND y; OR and brackets around conditions are not expected.
        ''' </summary>
        Private Function FncOuterJoin(ByVal strSQL As String) As String
            Dim mtcParts As Match = Regex.Match(strSQL,
                "^(?<sel>.*?)\bFROM\b(?<from>.*?)\bWHERE\b(?<where>.*?)(?<tail>\b(GROUP|ORDER)\s+BY\b.*)?$",
                RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not mtcParts.Success Then Throw New ArgumentException("(+) を変換できない SQL です: " & strSQL)

            Dim dicOn As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
            Dim lstWhere As New List(Of String)
            For Each strCond As String In Regex.Split(mtcParts.Groups("where").Value,
                                                      "(?<!\bBETWEEN\s+\S+\s+)\bAND\b", RegexOptions.IgnoreCase)
                Dim mtcOuter As Match = Regex.Match(strCond, "(\w+)\.\w+\s*\(\+\)")
                If mtcOuter.Success Then
                    Dim strAlias As String = mtcOuter.Groups(1).Value
                    If Not dicOn.ContainsKey(strAlias) Then dicOn(strAlias) = New List(Of String)
                    dicOn(strAlias).Add(strCond.Replace("(+)", "").Trim())
                Else
                    lstWhere.Add(strCond.Trim())
                End If
            Next

            Dim lstInner As New List(Of String)
            Dim sbJoin As New StringBuilder
            For Each strTable As String In mtcParts.Groups("from").Value.Split(","c)
                Dim strWords() As String = strTable.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
                Dim strAlias As String = strWords(strWords.Length - 1)
                If dicOn.ContainsKey(strAlias) Then
                    sbJoin.Append(" LEFT JOIN " & strTable.Trim() & " ON (" & String.Join(" AND ", dicOn(strAlias)) & ")")
                Else
                    lstInner.Add(strTable.Trim())
                End If
            Next

            Dim strWhere As String = If(lstWhere.Count = 0, "", " WHERE " & String.Join(" AND ", lstWhere))
            Return mtcParts.Groups("sel").Value & "FROM " & String.Join(" , ", lstInner) & sbJoin.ToString() &
                   strWhere & " " & mtcParts.Groups("tail").Value
        End Function

    End Module

End Namespace
