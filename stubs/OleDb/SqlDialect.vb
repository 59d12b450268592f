' Stand-in for OLE DB over PostgreSQL: the T-SQL the project sends that PostgreSQL lacks, made to run there.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace BRASANOR

    Friend Module SqlDialect

        ' compat.sql: run once per database and process, by the first Open.
        Friend ReadOnly SetUpSql As String =
            New IO.StreamReader(GetType(SqlDialect).Assembly.GetManifestResourceStream("compat.sql")).ReadToEnd()

        Private ReadOnly TempName As New Regex("(?<![\w#@])#(\w+)")
        Private ReadOnly Mark As New Regex("\?")
        Private ReadOnly SelectTop As New Regex("\bselect(\s+distinct)?\s+top\s*\(?\s*(\d+)\s*\)?\s*", RegexOptions.IgnoreCase)
        Private ReadOnly SetOperatorBefore As New Regex("\b(union(\s+all)?|except|intersect)\s*$", RegexOptions.IgnoreCase)
        Private ReadOnly Written As New Regex("\b(?:update|insert(?:\s+into)?)\s+([^\s(;]+)", RegexOptions.IgnoreCase)
        Private ReadOnly ClauseAt As New Regex("\G\b(union|except|intersect|order\s+by)\b", RegexOptions.IgnoreCase)

        ' Outside string literals and -- comments: #name -> pg_temp.name (a session temp table, as on SQL Server),
        ' SELECT [DISTINCT] TOP n ... -> SELECT [DISTINCT] ... LIMIT n, and the i-th ? -> @p{i} (marks = how many).
        Friend Function Rewrite(sql As String, ByRef marks As Integer) As String
            sql = ReplaceInCode(sql, TempName, Function(m) "pg_temp." & m.Groups(1).Value)
            sql = RewriteTop(sql)
            Dim n = 0
            sql = ReplaceInCode(sql, Mark, Function(m)
                                               n += 1
                                               Return "@p" & n
                                           End Function)
            marks = n
            Return sql
        End Function

        ' The names of the tables that the UPDATE and INSERT statements of sql write to.
        Friend Function WrittenTables(sql As String) As IEnumerable(Of String)
            Return From m In Written.Matches(Masked(sql)).Cast(Of Match)() Select sql.Substring(m.Groups(1).Index, m.Groups(1).Length)
        End Function

        ' The text with the inside of '...', "..." and -- comments blanked out, so patterns see only SQL;
        ' positions are kept.
        Private Function Masked(sql As String) As String
            Dim chars = sql.ToCharArray()
            Dim quote As Char = ChrW(0)
            For i = 0 To chars.Length - 1
                If quote <> ChrW(0) Then
                    If chars(i) = quote Then quote = ChrW(0) Else chars(i) = " "c
                ElseIf chars(i) = "'"c OrElse chars(i) = """"c Then
                    quote = chars(i)
                ElseIf chars(i) = "-"c AndAlso i + 1 < chars.Length AndAlso chars(i + 1) = "-"c Then
                    quote = ControlChars.Lf
                End If
            Next
            Return New String(chars)
        End Function

        Private Function ReplaceInCode(sql As String, pattern As Regex, replacement As Func(Of Match, String)) As String
            Dim result As New StringBuilder()
            Dim last = 0
            For Each m As Match In pattern.Matches(Masked(sql))
                result.Append(sql, last, m.Index - last).Append(replacement(m))
                last = m.Index + m.Length
            Next
            Return result.Append(sql, last, sql.Length - last).ToString()
        End Function

        ' One TOP at a time, the last first. Its SELECT ends at the ) or ; closing it, or at the end of the text.
        ' In a branch of a UNION/EXCEPT/INTERSECT it ends at the next set operator or at the ORDER BY (which
        ' belongs to the whole union), and the branch is put in parentheses: ... union all (select ... LIMIT 1) order by A01.
        Private Function RewriteTop(sql As String) As String
            Do
                Dim code = Masked(sql)
                Dim found = SelectTop.Matches(code)
                If found.Count = 0 Then Return sql
                Dim m = found(found.Count - 1)
                Dim branch = SetOperatorBefore.IsMatch(code.Substring(0, m.Index))
                Dim e = m.Index + m.Length
                Dim depth = 0
                Do While e < code.Length
                    Dim c = code(e)
                    If c = "("c Then
                        depth += 1
                    ElseIf c = ")"c OrElse c = ";"c Then
                        If depth = 0 Then Exit Do
                        If c = ")"c Then depth -= 1
                    ElseIf depth = 0 Then
                        Dim clause = ClauseAt.Match(code, e)
                        If clause.Success Then
                            If Not clause.Value.StartsWith("o", StringComparison.OrdinalIgnoreCase) Then branch = True : Exit Do
                            If branch Then Exit Do
                        End If
                    End If
                    e += 1
                Loop
                Dim body = "select" & m.Groups(1).Value & " " & sql.Substring(m.Index + m.Length, e - m.Index - m.Length).TrimEnd() &
                           " LIMIT " & m.Groups(2).Value
                If branch Then body = "(" & body & ")"
                sql = sql.Substring(0, m.Index) & body & " " & sql.Substring(e)
            Loop
        End Function

    End Module

End Namespace
