' Stand-in for the Microsoft Jet 4.0 engine behind the OleDb stand-in: rewrites the Jet SQL that
' the parts send into SQLite SQL with the same meaning, supplies the Jet functions they use
' (Format, CStr, Chr, Now, IsNull; IIf, Count and Sum are SQLite's own) and converts values
' between Jet's types and their SQLite storage. Dates are stored as Jet stores them, as days
' since 30 Dec 1899 with the time of day as the fraction, so date + time and comparisons with
' Now() keep Jet's arithmetic; Yes is stored as -1.
Imports System.Text
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Friend Module JetSql

        Friend Enum Kind
            Raw
            Text
            Bool
            [Byte]
            [Short]
            [Long]
            [Single]
            [Double]
            Currency
            [Decimal]
            [Date]
            Guid
        End Enum

#Region " Values "

        ''' <summary>The Jet type of a column, from the type name it was declared with.</summary>
        Friend Function KindOf(declaredType As String) As Kind
            Dim n = If(declaredType, "").ToUpperInvariant()
            If n.IndexOf("("c) >= 0 Then n = n.Substring(0, n.IndexOf("("c))
            Select Case n.Trim()
                Case "TEXT", "LONGTEXT" : Return Kind.Text
                Case "BIT", "YESNO" : Return Kind.Bool
                Case "BYTE" : Return Kind.Byte
                Case "SHORT" : Return Kind.Short
                Case "LONG", "INTEGER" : Return Kind.Long
                Case "SINGLE" : Return Kind.Single
                Case "DOUBLE" : Return Kind.Double
                Case "CURRENCY" : Return Kind.Currency
                Case "DECIMAL" : Return Kind.Decimal
                Case "DATETIME" : Return Kind.Date
                Case "GUID" : Return Kind.Guid
            End Select
            Return Kind.Raw
        End Function

        Friend Function ClrType(k As Kind) As Type
            Select Case k
                Case Kind.Text : Return GetType(String)
                Case Kind.Bool : Return GetType(Boolean)
                Case Kind.Byte : Return GetType(Byte)
                Case Kind.Short : Return GetType(Short)
                Case Kind.Long : Return GetType(Integer)
                Case Kind.Single : Return GetType(Single)
                Case Kind.Double : Return GetType(Double)
                Case Kind.Currency, Kind.Decimal : Return GetType(Decimal)
                Case Kind.Date : Return GetType(Date)
                Case Kind.Guid : Return GetType(Guid)
            End Select
            Return Nothing
        End Function

        ''' <summary>Characters a text column holds: TEXT (n) n, TEXT 255, LONGTEXT Jet's memo size.</summary>
        Friend Function TextSize(declaredType As String) As Integer
            Dim n = If(declaredType, "").ToUpperInvariant()
            If n.StartsWith("LONGTEXT") Then Return 536870910
            If Not n.StartsWith("TEXT") Then Return 0
            Dim a = n.IndexOf("("c), b = n.IndexOf(")"c)
            Return If(a > 0 AndAlso b > a, CInt(n.Substring(a + 1, b - a - 1).Trim()), 255)
        End Function

        Friend Function ReadValue(r As SqliteDataReader, i As Integer, k As Kind) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Select Case k
                Case Kind.Raw
                    ' Expressions: Jet has no 64-bit integers, so counts and identities are Integer.
                    Dim v = r.GetValue(i)
                    If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                    Return v
                Case Kind.Text : Return Convert.ToString(r.GetValue(i), CultureInfo.InvariantCulture)
                Case Kind.Guid : Return r.GetValue(i)
            End Select
            Dim d = r.GetDouble(i)
            Select Case k
                Case Kind.Bool : Return d <> 0
                Case Kind.Byte : Return CByte(d)
                Case Kind.Short : Return CShort(d)
                Case Kind.Long : Return CInt(d)
                Case Kind.Single : Return CSng(d)
                ' Jet keeps Currency as an exact 64-bit integer scaled by 10,000; here it travels
                ' as a double and is rounded to 4 places, which matches Jet only up to about 15
                ' significant digits.
                Case Kind.Currency : Return Math.Round(CDec(d), 4)
                Case Kind.Decimal : Return CDec(d)
                Case Kind.Date : Return Date.FromOADate(d)
            End Select
            Return d
        End Function

        ''' <summary>A parameter value as Jet stores it.</summary>
        Friend Function ToStorage(v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If TypeOf v Is Decimal Then Return CDbl(v)
            If TypeOf v Is Guid Then Return CType(v, Guid).ToString("B").ToUpperInvariant()
            Return v
        End Function

#End Region

#Region " Functions "

        Friend Sub RegisterFunctions()
            For Each t In {GetType(FormatFunction), GetType(CStrFunction), GetType(ChrFunction), GetType(NowFunction), GetType(IsNullFunction)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        <SqliteFunction(Name:="jet_format", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend NotInheritable Class FormatFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Return JetFormat(args(0), Convert.ToString(args(1), CultureInfo.InvariantCulture))
            End Function
        End Class

        <SqliteFunction(Name:="jet_cstr", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend NotInheritable Class CStrFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull Then Return DBNull.Value
                Return Convert.ToString(args(0), CultureInfo.CurrentCulture)
            End Function
        End Class

        <SqliteFunction(Name:="jet_chr", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend NotInheritable Class ChrFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                ' Jet's Chr reads the code as an ANSI character code, so codes 128 to 255 can give
                ' a different character than ChrW, which takes every code as Unicode.
                Return ChrW(Convert.ToInt32(args(0), CultureInfo.InvariantCulture)).ToString()
            End Function
        End Class

        <SqliteFunction(Name:="jet_now", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Friend NotInheritable Class NowFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                ' Jet's Now is in whole seconds; Date.Now here also puts milliseconds into the
                ' stored fraction.
                Return Date.Now.ToOADate()
            End Function
        End Class

        <SqliteFunction(Name:="jet_isnull", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend NotInheritable Class IsNullFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Return If(TypeOf args(0) Is DBNull, -1, 0)
            End Function
        End Class

        ' Jet's Format with the formats the parts use: "Currency", digit patterns such as
        ' "00000", and date/time patterns such as "ddd, mmm d, yyyy" and "h:nn am/pm" (the value
        ' is then a stored date). Null gives a zero-length string, as Format always yields text.
        Friend Function JetFormat(v As Object, fmt As String) As Object
            If TypeOf v Is DBNull Then Return ""
            Dim d = Convert.ToDouble(v, CultureInfo.InvariantCulture)
            If fmt.Equals("Currency", StringComparison.OrdinalIgnoreCase) Then Return d.ToString("C", CultureInfo.CurrentCulture)
            If fmt.IndexOfAny("dmyhnsDMYHNS".ToCharArray()) < 0 Then Return d.ToString(fmt, CultureInfo.CurrentCulture)
            Dim t = Date.FromOADate(d)
            Dim names = CultureInfo.CurrentCulture.DateTimeFormat
            Dim twelve = fmt.IndexOf("am/pm", StringComparison.OrdinalIgnoreCase) >= 0
            Dim hour = If(twelve, (t.Hour + 11) Mod 12 + 1, t.Hour)
            Dim sb As New StringBuilder()
            Dim afterHour = False
            Dim i = 0
            While i < fmt.Length
                Dim rest = fmt.Substring(i)
                Dim tok = {"am/pm", "yyyy", "yy", "mmmm", "mmm", "mm", "m", "dddd", "ddd", "dd", "d", "hh", "h", "nn", "n", "ss", "s"}.
                    FirstOrDefault(Function(x) rest.StartsWith(x, StringComparison.OrdinalIgnoreCase))
                If tok Is Nothing Then
                    sb.Append(fmt(i))
                    i += 1
                    Continue While
                End If
                ' As in VB, m right after an hour means minutes.
                If afterHour AndAlso (tok = "m" OrElse tok = "mm") Then tok = "n" & tok.Substring(1).Replace("m", "n")
                Select Case tok
                    Case "am/pm" : sb.Append(If(t.Hour < 12, rest.Substring(0, 2), rest.Substring(3, 2)))
                    Case "yyyy" : sb.Append(t.Year.ToString("0000"))
                    Case "yy" : sb.Append((t.Year Mod 100).ToString("00"))
                    Case "mmmm" : sb.Append(names.GetMonthName(t.Month))
                    Case "mmm" : sb.Append(names.GetAbbreviatedMonthName(t.Month))
                    Case "mm" : sb.Append(t.Month.ToString("00"))
                    Case "m" : sb.Append(t.Month)
                    Case "dddd" : sb.Append(names.GetDayName(t.DayOfWeek))
                    Case "ddd" : sb.Append(names.GetAbbreviatedDayName(t.DayOfWeek))
                    Case "dd" : sb.Append(t.Day.ToString("00"))
                    Case "d" : sb.Append(t.Day)
                    Case "hh" : sb.Append(hour.ToString("00"))
                    Case "h" : sb.Append(hour)
                    Case "nn" : sb.Append(t.Minute.ToString("00"))
                    Case "n" : sb.Append(t.Minute)
                    Case "ss" : sb.Append(t.Second.ToString("00"))
                    Case "s" : sb.Append(t.Second)
                End Select
                afterHour = tok.StartsWith("h")
                i += tok.Length
            End While
            Return sb.ToString()
        End Function

#End Region

#Region " SQL "

        Private ReadOnly Functions As String() = {"FORMAT", "CSTR", "CHR", "NOW", "ISNULL"}

        Private NotInheritable Class Tok
            Public ReadOnly K As Char   ' s 'text', d #date#, b [name], w word, n number, p punctuation
            Public ReadOnly Text As String
            Public Sub New(k As Char, text As String)
                Me.K = k
                Me.Text = text
            End Sub
        End Class

        ''' <summary>Jet SQL rewritten for SQLite.</summary>
        Friend Function Translate(sql As String) As String
            Dim t = Tokenize(sql)
            While t.Count > 0 AndAlso t(t.Count - 1).Text = ";"
                t.RemoveAt(t.Count - 1)
            End While
            If t.Count = 0 Then Return sql
            For i = t.Count - 1 To 0 Step -1
                Dim x = t(i)
                Dim nextText = If(i + 1 < t.Count, t(i + 1).Text, "")
                If x.K = "d"c Then
                    t(i) = New Tok("n"c, DateLiteral(x.Text).ToString("R", CultureInfo.InvariantCulture))
                ElseIf x.K = "b"c AndAlso x.Text.Contains(".") Then
                    ' [Table.Column] names a column of a table, as Jet reads it.
                    Dim parts = Unbr(x.Text).Split("."c)
                    t.RemoveAt(i)
                    t.InsertRange(i, {Br(parts(0)), New Tok("p"c, "."), Br(parts(1))})
                ElseIf x.K = "w"c AndAlso x.Text.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase) Then
                    t(i) = New Tok("w"c, "last_insert_rowid()")
                ElseIf x.K = "w"c AndAlso nextText = "." Then
                    ' A table alias may be a word SQLite reserves (GROUP.GroPlaGroNum).
                    t(i) = Br(x.Text)
                ElseIf x.K = "w"c AndAlso nextText = "(" AndAlso Functions.Contains(x.Text.ToUpperInvariant()) Then
                    t(i) = New Tok("w"c, "jet_" & x.Text.ToLowerInvariant())
                End If
            Next

            Dim limit As String = Nothing
            Select Case t(0).Text.ToUpperInvariant()
                Case "DELETE"
                    If t.Count > 1 AndAlso t(1).Text = "*" Then t.RemoveAt(1)
                Case "SELECT"
                    If t.Count > 2 AndAlso t(1).Text.Equals("TOP", StringComparison.OrdinalIgnoreCase) Then
                        ' Jet's TOP n also returns rows that tie with the last one on ORDER BY;
                        ' the LIMIT appended here stops at exactly n rows.
                        limit = t(2).Text
                        t.RemoveRange(1, 2)
                    End If
                Case "UPDATE"
                    t = RewriteUpdate(t)
                Case "ALTER"
                    Dim w = TopIndex(t, "WITH", 0)
                    If w > 0 Then t.RemoveRange(w, 2)
                    ' Jet compares and sorts text without regard to case.
                    If t.Any(Function(x) x.K = "w"c AndAlso (x.Text.Equals("TEXT", StringComparison.OrdinalIgnoreCase) OrElse x.Text.Equals("LONGTEXT", StringComparison.OrdinalIgnoreCase))) Then
                        ' SQLite's NOCASE folds only ASCII letters, so accented capitals still
                        ' compare unequal to their lower case here, unlike in Jet.
                        t.AddRange({New Tok("w"c, "COLLATE"), New Tok("w"c, "NOCASE")})
                    End If
                Case "CREATE"
                    ' Jet names indexes per table, SQLite per database.
                    Dim iOn = TopIndex(t, "ON", 0)
                    If iOn > 1 AndAlso iOn + 1 < t.Count Then t(iOn - 1) = Br(Unbr(t(iOn + 1).Text) & "." & Unbr(t(iOn - 1).Text))
            End Select

            ' Only + is rewritten; Jet's & concatenation operator passes through unchanged, and
            ' SQLite reads & as bitwise AND.
            TextPlus(t)
            Dim s = String.Join(" ", t.Select(Function(x) x.Text))
            Return If(limit Is Nothing, s, s & " LIMIT " & limit)
        End Function

        Private Function Tokenize(sql As String) As List(Of Tok)
            Dim r As New List(Of Tok)()
            Dim i = 0
            While i < sql.Length
                Dim c = sql(i)
                Dim j = i + 1
                Dim k = "p"c
                If Char.IsWhiteSpace(c) Then
                    i = j
                    Continue While
                ElseIf c = "'"c Then
                    k = "s"c
                    While j < sql.Length AndAlso Not (sql(j) = "'"c AndAlso (j + 1 = sql.Length OrElse sql(j + 1) <> "'"c))
                        j += If(sql(j) = "'"c, 2, 1)
                    End While
                    j += 1
                ElseIf c = "#"c OrElse c = "["c Then
                    k = If(c = "#"c, "d"c, "b"c)
                    j = sql.IndexOf(If(c = "#"c, "#"c, "]"c), j) + 1
                    If j = 0 Then Throw New FormatException("Syntax error in query: " & sql)
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c Then
                    k = "w"c
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "@"c)
                        j += 1
                    End While
                ElseIf Char.IsDigit(c) Then
                    k = "n"c
                    While j < sql.Length AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                ElseIf j < sql.Length AndAlso {"<>", "<=", ">="}.Contains(sql.Substring(i, 2)) Then
                    j += 1
                End If
                r.Add(New Tok(k, sql.Substring(i, Math.Min(j, sql.Length) - i)))
                i = j
            End While
            Return r
        End Function

        ' Jet reads #...# in the US order m/d/y (ISO dates too); a time alone lies on 30 Dec 1899.
        Private Function DateLiteral(literal As String) As Double
            Dim s = literal.Trim("#"c).Trim()
            Dim d As Date
            If Not Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, d) AndAlso
               Not Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault, d) Then
                Throw New FormatException("Syntax error in date in query expression '" & literal & "'.")
            End If
            Return d.ToOADate()
        End Function

        ' UPDATE a INNER JOIN b ON c SET b.x = v WHERE w  becomes  UPDATE b SET x = v FROM a WHERE (c) AND (w);
        ' SQLite also takes no table name on the left of SET.
        Private Function RewriteUpdate(t As List(Of Tok)) As List(Of Tok)
            Dim iSet = TopIndex(t, "SET", 0)
            If iSet < 0 Then Return t
            Dim iWhere = TopIndex(t, "WHERE", iSet)
            Dim sets = t.GetRange(iSet + 1, If(iWhere < 0, t.Count, iWhere) - iSet - 1)
            Dim where = If(iWhere < 0, New List(Of Tok)(), t.GetRange(iWhere + 1, t.Count - iWhere - 1))
            Dim target As String = Nothing
            Dim k = 0
            While k >= 0 AndAlso k + 1 < sets.Count
                If sets(k + 1).Text = "." Then
                    If target Is Nothing Then target = Unbr(sets(k).Text)
                    sets.RemoveRange(k, 2)
                End If
                k = TopIndex(sets, ",", k)
                If k >= 0 Then k += 1
            End While
            Dim source = t.GetRange(1, iSet - 1)
            Dim r As New List(Of Tok) From {t(0)}
            Dim iJoin = TopIndex(source, "JOIN", 0)
            Dim iOn = TopIndex(source, "ON", Math.Max(iJoin, 0))
            If iJoin < 1 OrElse iOn < 0 Then
                r.AddRange(source)
                r.Add(New Tok("w"c, "SET"))
                r.AddRange(sets)
                If iWhere >= 0 Then r.AddRange(t.GetRange(iWhere, t.Count - iWhere))
                Return r
            End If
            Dim first = source.GetRange(0, iJoin - 1)
            Dim second = source.GetRange(iJoin + 1, iOn - iJoin - 1)
            If second.Any(Function(x) Unbr(x.Text).Equals(target, StringComparison.OrdinalIgnoreCase)) Then
                Dim swap = first
                first = second
                second = swap
            End If
            r.AddRange(first)
            r.Add(New Tok("w"c, "SET"))
            r.AddRange(sets)
            r.Add(New Tok("w"c, "FROM"))
            r.AddRange(second)
            r.Add(New Tok("w"c, "WHERE"))
            r.Add(New Tok("p"c, "("))
            r.AddRange(source.GetRange(iOn + 1, source.Count - iOn - 1))
            r.Add(New Tok("p"c, ")"))
            If where.Count > 0 Then
                r.Add(New Tok("w"c, "AND"))
                r.Add(New Tok("p"c, "("))
                r.AddRange(where)
                r.Add(New Tok("p"c, ")"))
            End If
            Return r
        End Function

        ' Jet's + joins text when a side is text (a quoted string, Format, CStr or Chr, or a chain
        ' a + b + c one of whose parts is); otherwise it adds numbers or dates.
        Private Sub TextPlus(t As List(Of Tok))
            Dim plus = Enumerable.Range(1, Math.Max(t.Count - 2, 0)).Where(
                Function(i) t(i).Text = "+" AndAlso ("sdbwn".IndexOf(t(i - 1).K) >= 0 OrElse t(i - 1).Text = ")" OrElse t(i - 1).Text = "?")).ToList()
            Dim textual = plus.Where(Function(i) IsText(t, OperandStart(t, i - 1)) OrElse IsText(t, i + 1)).ToList()
            Dim changed = True
            While changed
                changed = False
                For Each i In plus.Except(textual).ToList()
                    If textual.Any(Function(j) OperandEnd(t, j + 1) + 1 = i OrElse OperandEnd(t, i + 1) + 1 = j) Then
                        textual.Add(i)
                        changed = True
                    End If
                Next
            End While
            For Each i In textual
                t(i) = New Tok("p"c, "||")
            Next
        End Sub

        Private Function IsText(t As List(Of Tok), i As Integer) As Boolean
            If t(i).K = "s"c Then Return True
            Return i + 1 < t.Count AndAlso t(i + 1).Text = "(" AndAlso {"jet_format", "jet_cstr", "jet_chr"}.Contains(t(i).Text)
        End Function

        ' Last token of the operand starting at i: a name, literal, call or (...), with any * or /.
        Private Function OperandEnd(t As List(Of Tok), i As Integer) As Integer
            Do
                While i < t.Count - 1 AndAlso (t(i).Text = "-" OrElse t(i).Text = "+")
                    i += 1
                End While
                If t(i).Text = "(" Then
                    i = Match(t, i, 1)
                ElseIf t(i).K = "w"c OrElse t(i).K = "b"c Then
                    While i + 2 < t.Count AndAlso t(i + 1).Text = "."
                        i += 2
                    End While
                    If i + 1 < t.Count AndAlso t(i + 1).Text = "(" Then i = Match(t, i + 1, 1)
                End If
                If i + 2 < t.Count AndAlso (t(i + 1).Text = "*" OrElse t(i + 1).Text = "/") Then i += 2 Else Return i
            Loop
        End Function

        ' First token of the operand ending at i.
        Private Function OperandStart(t As List(Of Tok), i As Integer) As Integer
            Do
                If t(i).Text = ")" Then
                    i = Match(t, i, -1)
                    If i > 0 AndAlso t(i - 1).K = "w"c Then i -= 1
                ElseIf t(i).K = "w"c OrElse t(i).K = "b"c Then
                    While i >= 2 AndAlso t(i - 1).Text = "."
                        i -= 2
                    End While
                End If
                If i >= 2 AndAlso (t(i - 1).Text = "*" OrElse t(i - 1).Text = "/") Then i -= 2 Else Return i
            Loop
        End Function

        Private Function Match(t As List(Of Tok), i As Integer, direction As Integer) As Integer
            Dim depth = 0
            While i >= 0 AndAlso i < t.Count
                If t(i).Text = "(" Then depth += direction
                If t(i).Text = ")" Then depth -= direction
                If depth = 0 Then Return i
                i += direction
            End While
            Return Math.Max(0, Math.Min(i, t.Count - 1))
        End Function

        ' Index of the first token equal to word outside parentheses, from start on; -1 if none.
        Private Function TopIndex(t As List(Of Tok), word As String, start As Integer) As Integer
            Dim depth = 0
            For i = 0 To t.Count - 1
                If t(i).Text = "(" Then depth += 1
                If t(i).Text = ")" Then depth -= 1
                If i >= start AndAlso depth = 0 AndAlso t(i).Text.Equals(word, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Function Br(name As String) As Tok
            Return New Tok("b"c, "[" & name & "]")
        End Function

        Private Function Unbr(name As String) As String
            Return name.Trim("["c, "]"c)
        End Function

#End Region

    End Module

End Namespace
