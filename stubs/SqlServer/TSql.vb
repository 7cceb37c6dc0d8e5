' Part of the stand-in for SQL Server (stubs/SqlServer): turns the T-SQL the program sends into
' PostgreSQL, construct by construct, on tokens: [names], [Cat].[dbo].T, + on strings, CONVERT,
' DATEADD, DATENAME (Spanish, as the server's language), DECLARE / SET variables, END 'alias',
' TOP n, GETDATE, SCHEMA_NAME, ISNULL, LEN, SCOPE_IDENTITY, '' given to a number or bit column by
' INSERT INTO T (cols) VALUES (...) or UPDATE T SET col = ''.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace Global.System.Data.SqlClient

    Friend Module TSql

        Private ReadOnly rxToken As New Regex("'(?:[^']|'')*'|\[[^\]]*\]|""[^""]*""|@@?\w+|\w+|\s+|.", RegexOptions.Singleline)
        Private ReadOnly rxDeclare As New Regex("\bDECLARE\s+(@\w+)\s+(?:AS\s+)?(\w+(?:\s*\([\d\s,]+\))?)\s*;?", RegexOptions.IgnoreCase)
        Private ReadOnly rxSet As New Regex("\bSET\s+(@\w+)\s*=\s*('(?:[^']|'')*'|-?[\d.]+)\s*;?", RegexOptions.IgnoreCase)
        Private Const DiasSemana As String = "ARRAY['domingo','lunes','martes','miércoles','jueves','viernes','sábado']"
        Private Const Meses As String = "ARRAY['enero','febrero','marzo','abril','mayo','junio','julio','agosto','septiembre','octubre','noviembre','diciembre']"

        Public Function Traducir(sSQL As String, Optional conexion As NpgsqlConnection = Nothing) As String
            ' DECLARE @v type ... SET @v = value: each later @v is CAST(value AS type).
            Dim tipos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim variables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            sSQL = rxDeclare.Replace(sSQL, Function(m)
                                               tipos(m.Groups(1).Value) = Tipo(m.Groups(2).Value)
                                               variables(m.Groups(1).Value) = "CAST(NULL AS " & tipos(m.Groups(1).Value) & ")"
                                               Return ""
                                           End Function)
            If tipos.Count > 0 Then
                sSQL = rxSet.Replace(sSQL, Function(m)
                                               If Not tipos.ContainsKey(m.Groups(1).Value) Then Return m.Value
                                               variables(m.Groups(1).Value) = "CAST(" & m.Groups(2).Value & " AS " & tipos(m.Groups(1).Value) & ")"
                                               Return ""
                                           End Function)
            End If
            Dim t As New List(Of String)
            For Each m As Match In rxToken.Matches(sSQL)
                Dim s As String = m.Value
                If s.StartsWith("[") Then
                    s = s.Substring(1, s.Length - 2)
                    If Not Regex.IsMatch(s, "^\w+$") Then s = """" & s & """"
                End If
                t.Add(s)
            Next
            If conexion IsNot Nothing Then VaciosACero(t, variables, conexion)
            Return Convertir(t, 0, t.Count, variables).Trim
        End Function

        ''' <summary>
        ''' SQL Server converts '' given to an integer, float, real or bit column to 0 (to decimal it is an
        ''' error); PostgreSQL refuses it. The column types are the table's as the connection sees it.
        ''' </summary>
        Private Sub VaciosACero(t As List(Of String), variables As Dictionary(Of String, String), conexion As NpgsqlConnection)
            For i As Integer = 0 To t.Count - 1
                Dim u As String = t(i).ToUpperInvariant
                If u <> "INSERT" AndAlso u <> "UPDATE" Then Continue For
                Dim j As Integer = Siguiente(t, i + 1, t.Count)
                If u = "INSERT" AndAlso j < t.Count AndAlso t(j).ToUpperInvariant = "INTO" Then j = Siguiente(t, j + 1, t.Count)
                Dim k As Integer = j
                While k < t.Count AndAlso t(k) <> "(" AndAlso Not {"SET", "VALUES", "SELECT"}.Contains(t(k).ToUpperInvariant)
                    k += 1
                End While
                ' Column -> index of its '' token.
                Dim vacios As New List(Of KeyValuePair(Of String, Integer))
                If u = "INSERT" AndAlso k < t.Count AndAlso t(k) = "(" Then
                    Dim c As Integer = Cierre(t, k, t.Count)
                    Dim v As Integer = Siguiente(t, c + 1, t.Count)
                    If v >= t.Count OrElse t(v).ToUpperInvariant <> "VALUES" Then Continue For
                    v = Siguiente(t, v + 1, t.Count)
                    If v >= t.Count OrElse t(v) <> "(" Then Continue For
                    Dim columnas = Trozos(t, k + 1, c), valores = Trozos(t, v + 1, Cierre(t, v, t.Count))
                    For n As Integer = 0 To Math.Min(columnas.Count, valores.Count) - 1
                        If valores(n).Count = 1 AndAlso t(valores(n)(0)) = "''" Then vacios.Add(New KeyValuePair(Of String, Integer)(t(columnas(n).Last), valores(n)(0)))
                    Next
                ElseIf u = "UPDATE" AndAlso k < t.Count AndAlso t(k).ToUpperInvariant = "SET" Then
                    Dim f As Integer = k + 1, nNivel As Integer = 0
                    While f < t.Count AndAlso Not (nNivel = 0 AndAlso {"WHERE", "FROM", ";"}.Contains(t(f).ToUpperInvariant))
                        If t(f) = "(" Then nNivel += 1
                        If t(f) = ")" Then nNivel -= 1
                        f += 1
                    End While
                    For Each p As List(Of Integer) In Trozos(t, k + 1, f)
                        If p.Count = 3 AndAlso t(p(1)) = "=" AndAlso t(p(2)) = "''" Then vacios.Add(New KeyValuePair(Of String, Integer)(t(p(0)), p(2)))
                    Next
                End If
                If vacios.Count = 0 Then Continue For
                Dim numericas As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                Using cmd As New NpgsqlCommand("SELECT attname FROM pg_attribute WHERE attrelid = to_regclass(@t) AND attnum > 0" &
                                               " AND atttypid = ANY('{int2,int4,int8,float4,float8,bool}'::regtype[])", conexion)
                    cmd.Parameters.AddWithValue("t", Convertir(t, j, k, variables).Trim)
                    Using r As NpgsqlDataReader = cmd.ExecuteReader()
                        While r.Read()
                            numericas.Add(r.GetString(0))
                        End While
                    End Using
                End Using
                For Each v In vacios
                    If numericas.Contains(v.Key.Trim(""""c)) Then t(v.Value) = "0"
                Next
            Next
        End Sub

        ''' <summary>The non-blank tokens of each part between commas of t(desde ... hasta - 1).</summary>
        Private Function Trozos(t As List(Of String), desde As Integer, hasta As Integer) As List(Of List(Of Integer))
            Dim partes As New List(Of List(Of Integer)) From {New List(Of Integer)}
            Dim nNivel As Integer = 0
            For n As Integer = desde To hasta - 1
                If t(n) = "(" Then nNivel += 1
                If t(n) = ")" Then nNivel -= 1
                If t(n) = "," AndAlso nNivel = 0 Then
                    partes.Add(New List(Of Integer))
                ElseIf t(n).Trim <> "" Then
                    partes.Last.Add(n)
                End If
            Next
            Return partes
        End Function

        Private Function Convertir(t As List(Of String), desde As Integer, hasta As Integer, variables As Dictionary(Of String, String)) As String
            Dim sb As New StringBuilder
            Dim sLimite As String = Nothing
            Dim i As Integer = desde
            While i < hasta
                Dim s As String = t(i)
                Dim u As String = s.ToUpperInvariant
                Dim j As Integer = Siguiente(t, i + 1, hasta)
                Dim sSig As String = If(j < hasta, t(j), "")
                Dim sAnt As String = Anterior(t, i - 1, desde).ToUpperInvariant
                If sSig = "(" AndAlso {"CONVERT", "DATEADD", "DATENAME", "GETDATE", "SCHEMA_NAME"}.Contains(u) Then
                    Dim k As Integer = Cierre(t, j, hasta)
                    Dim args As New List(Of String)
                    Dim nInicio As Integer = j + 1, nNivel As Integer = 0
                    For n As Integer = j + 1 To k
                        If t(n) = "(" Then nNivel += 1
                        If t(n) = ")" Then nNivel -= 1
                        If (t(n) = "," AndAlso nNivel = 0) OrElse n = k Then
                            args.Add(Convertir(t, nInicio, n, variables).Trim)
                            nInicio = n + 1
                        End If
                    Next
                    sb.Append(Funcion(u, args))
                    i = k + 1
                    Continue While
                ElseIf u = "DBO" AndAlso sSig = "." Then
                    ' [Cat].[dbo].T is cat.T (a schema), dbo.T is T.
                    i = Siguiente(t, j + 1, hasta)
                    Continue While
                ElseIf u = "TOP" AndAlso (sAnt = "SELECT" OrElse sAnt = "DISTINCT") Then
                    i = j
                    If t(i) = "(" Then i = Siguiente(t, i + 1, hasta)
                    sLimite = t(i)
                    i = Siguiente(t, i + 1, hasta)
                    If i < hasta AndAlso t(i) = ")" Then i += 1
                    Continue While
                ElseIf s = "+" AndAlso (sAnt.StartsWith("'") OrElse sSig.StartsWith("'")) Then
                    s = "||"
                ElseIf s.StartsWith("'") AndAlso (sAnt = "END" OrElse sAnt = "AS") Then
                    ' A column alias written as a string.
                    s = If(sAnt = "END", "AS ", "") & """" & s.Substring(1, s.Length - 2).Replace("''", "'").Replace("""", """""") & """"
                ElseIf sSig = "(" AndAlso u = "ISNULL" Then
                    s = "COALESCE"
                ElseIf sSig = "(" AndAlso u = "LEN" Then
                    ' PostgreSQL's length counts the trailing spaces of a varchar or text value,
                    ' which SQL Server's LEN leaves out: 'ab ' gives 3 here and 2 there.
                    s = "length"
                ElseIf sSig = "(" AndAlso u = "SCOPE_IDENTITY" Then
                    ' Unlike SCOPE_IDENTITY, which gives NULL when nothing was inserted in its
                    ' scope and ignores identities set by triggers, PostgreSQL's lastval gives the
                    ' last value of any sequence used in the session, and fails if none has been
                    ' used yet.
                    s = "lastval"
                ElseIf variables.ContainsKey(s) Then
                    s = variables(s)
                End If
                sb.Append(s)
                i += 1
            End While
            If sLimite IsNot Nothing Then sb.Append(" LIMIT " & sLimite)
            Return sb.ToString
        End Function

        Private Function Funcion(sNombre As String, args As List(Of String)) As String
            Select Case sNombre
                Case "GETDATE"
                    ' LOCALTIMESTAMP keeps the time the transaction began, so unlike GETDATE it
                    ' returns the same value on every call inside one transaction.
                    Return "LOCALTIMESTAMP"
                Case "SCHEMA_NAME" ' the caller's schema: the catalog's own
                    Return "current_schema()"
                Case "CONVERT"
                    Dim m As Match = Regex.Match(args(0), "^n?(var)?char\s*(\(\s*(\d+)\s*\))?$", RegexOptions.IgnoreCase)
                    If Not m.Success Then Return "CAST(" & args(1) & " AS " & Tipo(args(0)) & ")"
                    Dim sFormato As String = Nothing
                    If args.Count > 2 Then
                        ' Only styles 103, 108 and 114 are formatted. Any other style, such as
                        ' 120, is dropped and the value is cast to text in PostgreSQL's own
                        ' format, while SQL Server formats each style it knows.
                        Select Case args(2)
                            Case "103" : sFormato = "DD/MM/YYYY"
                            Case "108" : sFormato = "HH24:MI:SS"
                            Case "114" : sFormato = "HH24:MI:SS:MS"
                        End Select
                    End If
                    ' Without a length CONVERT gives 30 characters.
                    Return "CAST(" & If(sFormato Is Nothing, "CAST(" & args(1) & " AS text)", "to_char(" & args(1) & ", '" & sFormato & "')") &
                           " AS varchar(" & If(m.Groups(3).Success, m.Groups(3).Value, "30") & "))"
                Case "DATEADD"
                    ' Unlike SQL Server, which truncates a fractional number in DATEADD and keeps
                    ' a date argument's type, here the interval is multiplied as given (1.5 days
                    ' adds 36 hours) and the result is always a timestamp.
                    Return "(CAST(" & args(2) & " AS timestamp) + (" & args(1) & ") * INTERVAL '1 " & Parte(args(0)) & "')"
                Case Else ' DATENAME
                    Dim sFecha As String = "CAST(" & args(1) & " AS timestamp)"
                    Select Case Parte(args(0))
                        Case "dow" : Return "(" & DiasSemana & ")[EXTRACT(DOW FROM " & sFecha & ")::int + 1]"
                        Case "month" : Return "(" & Meses & ")[EXTRACT(MONTH FROM " & sFecha & ")::int]"
                        Case Else : Return "CAST(EXTRACT(" & Parte(args(0)) & " FROM " & sFecha & ")::int AS text)"
                    End Select
            End Select
        End Function

        ''' <summary>A datepart of DATEADD / DATENAME as PostgreSQL names it.</summary>
        Private Function Parte(sParte As String) As String
            Select Case sParte.ToLowerInvariant
                Case "second", "ss", "s" : Return "second"
                Case "minute", "mi", "n" : Return "minute"
                Case "hour", "hh" : Return "hour"
                Case "day", "dd", "d" : Return "day"
                Case "weekday", "dw" : Return "dow"
                Case "week", "wk", "ww" : Return "week"
                Case "month", "mm", "m" : Return "month"
                Case "year", "yy", "yyyy" : Return "year"
                Case Else : Return sParte
            End Select
        End Function

        ''' <summary>A T-SQL type as PostgreSQL names it.</summary>
        Private Function Tipo(sTipo As String) As String
            Dim m As Match = Regex.Match(sTipo, "^(\w+)\s*(.*)$")
            Select Case m.Groups(1).Value.ToLowerInvariant
                Case "datetime", "smalldatetime", "datetime2" : Return "timestamp"
                Case "bit" : Return "boolean"
                Case "nvarchar", "varchar", "nchar", "char" : Return "varchar" & m.Groups(2).Value
                Case "int" : Return "integer"
                Case "tinyint" : Return "smallint"
                Case "float" : Return "double precision"
                ' money becomes numeric with no scale, so values keep every decimal instead of the
                ' four places SQL Server's money rounds to.
                Case "money" : Return "numeric"
                Case Else : Return sTipo
            End Select
        End Function

        Private Function Siguiente(t As List(Of String), i As Integer, hasta As Integer) As Integer
            While i < hasta AndAlso t(i).Trim = ""
                i += 1
            End While
            Return i
        End Function

        Private Function Anterior(t As List(Of String), i As Integer, desde As Integer) As String
            While i >= desde AndAlso t(i).Trim = ""
                i -= 1
            End While
            Return If(i >= desde, t(i), "")
        End Function

        ''' <summary>Index of the ")" that closes the "(" at i.</summary>
        Private Function Cierre(t As List(Of String), i As Integer, hasta As Integer) As Integer
            Dim nNivel As Integer = 0
            For n As Integer = i To hasta - 1
                If t(n) = "(" Then nNivel += 1
                If t(n) = ")" Then nNivel -= 1
                If nNivel = 0 Then Return n
            Next
            Return hasta - 1
        End Function

    End Module

End Namespace
