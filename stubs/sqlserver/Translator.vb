' SQL Server stand-in (not the real server): turns the T-SQL the program sends into PostgreSQL.
' A small token-level translator, not a parser. The text is cut into tokens and statements, and each
' statement goes through the rules listed in Rules, in order. To teach the stand-in another construct the
' program sends, add a rule there; what PostgreSQL can carry itself (functions, operators) goes into
' tsql.sql instead.

Public Enum TokenKind
    Space   ' white space and comments
    Word    ' names and keywords, @@variables
    Quoted  ' [name] or "name"
    Str     ' 'text' or N'text'
    Num
    Param   ' @name
    Sym
End Enum

Public Class Token
    Public Kind As TokenKind
    Public Text As String
    Public Sub New(kind As TokenKind, text As String)
        Me.Kind = kind
        Me.Text = text
    End Sub
End Class

Public Class Statement
    ''' <summary>A T-SQL SET option (FMTONLY ON, NO_BROWSETABLE OFF, ...), kept by the session; Sql holds it.</summary>
    Public IsSet As Boolean
    Public Sql As String
    ''' <summary>The @names the statement uses, in the order of its $1, $2, ...; one entry per use.</summary>
    Public ParamNames As New List(Of String)
    ''' <summary>A SELECT: under SET FMTONLY ON only these are described, the others are skipped.</summary>
    Public IsQuery As Boolean
    ''' <summary>The rows PostgreSQL answers are not passed on (a call of a function returning void).</summary>
    Public DiscardRows As Boolean
End Class

Public Module Translator

    ''' <summary>The rules, applied in this order to the tokens of each statement.</summary>
    Private ReadOnly Rules As Action(Of List(Of Token))() = {
        AddressOf DropDbo,            ' dbo.VTFactura            -> VTFactura
        AddressOf Brackets,           ' [Nombre]                 -> "nombre"
        AddressOf NationalStrings,    ' N'texto'                 -> 'texto'
        AddressOf DeleteWithoutFrom,  ' delete Nomina where ...  -> delete FROM Nomina where ...
        AddressOf TopToLimit,         ' SELECT TOP 5 ... / TOP (100) PERCENT -> SELECT ... LIMIT 5 / SELECT ...
        AddressOf CastTypes,          ' CAST(x AS datetime)      -> CAST(x AS timestamp)
        AddressOf ConvertFunction     ' CONVERT(DATETIME, x, 103) -> tsql_datetime(x, 103); CONVERT(int, x) -> CAST(x AS integer)
    }

    ''' <summary>T-SQL type names as PostgreSQL's (CAST and CONVERT).</summary>
    Private Function PgType(name As String, facets As String) As String
        Select Case name
            Case "datetime", "smalldatetime", "datetime2" : Return "timestamp"
            Case "varchar", "nvarchar" : Return If(facets = "", "varchar(30)", If(facets.ToLowerInvariant().Contains("max"), "text", "varchar" & facets))
            Case "char", "nchar" : Return "char" & If(facets = "", "(30)", facets)
            Case "ntext" : Return "text"
            Case "int" : Return "integer"
            Case "tinyint" : Return "smallint"
            Case "bit" : Return "boolean"
            Case "money" : Return "numeric(19,4)"
            Case "smallmoney" : Return "numeric(10,4)"
            Case "decimal" : Return "numeric" & facets
            Case "float" : Return "double precision"
            Case "uniqueidentifier" : Return "uuid"
            Case Else : Return name & facets
        End Select
    End Function

    Private Sub DropDbo(toks As List(Of Token))
        For i = toks.Count - 2 To 0 Step -1
            If (toks(i).Kind = TokenKind.Word OrElse toks(i).Kind = TokenKind.Quoted) AndAlso
               Fold(Unquote(toks(i).Text)) = "dbo" AndAlso IsSym(toks(i + 1), ".") Then toks.RemoveRange(i, 2)
        Next
    End Sub

    Private Sub Brackets(toks As List(Of Token))
        For Each t In toks
            If t.Kind = TokenKind.Quoted Then t.Text = """" & Fold(Unquote(t.Text)).Replace("""", """""") & """"
        Next
    End Sub

    Private Sub NationalStrings(toks As List(Of Token))
        For Each t In toks
            If t.Kind = TokenKind.Str AndAlso t.Text(0) <> "'"c Then t.Text = t.Text.Substring(1)
        Next
    End Sub

    Private Sub DeleteWithoutFrom(toks As List(Of Token))
        Dim a = NextSig(toks, 0)
        If a < 0 OrElse Not IsWord(toks(a), "DELETE") Then Return
        Dim b = NextSig(toks, a + 1)
        If b >= 0 AndAlso Not IsWord(toks(b), "FROM") Then toks.InsertRange(b, {New Token(TokenKind.Word, "FROM"), New Token(TokenKind.Space, " ")})
    End Sub

    Private Sub TopToLimit(toks As List(Of Token))
        For i = toks.Count - 1 To 0 Step -1
            If Not IsWord(toks(i), "TOP") Then Continue For
            Dim p = PrevSig(toks, i - 1)
            If p < 0 OrElse Not (IsWord(toks(p), "SELECT") OrElse IsWord(toks(p), "DISTINCT") OrElse IsWord(toks(p), "ALL")) Then Continue For
            Dim j = NextSig(toks, i + 1), last = j, n As String
            If j < 0 Then Continue For
            If IsSym(toks(j), "(") Then
                last = Closing(toks, j)
                n = Join(toks, j + 1, last - 1).Trim()
            Else
                n = toks(j).Text
            End If
            Dim k = NextSig(toks, last + 1)
            Dim percent = IsWord(At(toks, k), "PERCENT")
            If percent Then
                If n <> "100" Then Continue For  ' only TOP (100) PERCENT, that is every row, is known here
                last = k
            End If
            toks.RemoveRange(i, last - i + 1)
            toks.Insert(i, New Token(TokenKind.Space, " "))
            If percent Then Continue For
            ' LIMIT goes at the end of this SELECT: before the ")" around it, or at the end of the statement.
            Dim depth = 0, e = toks.Count
            For q = i To toks.Count - 1
                If IsSym(toks(q), "(") Then depth += 1
                If IsSym(toks(q), ")") Then depth -= 1
                If depth < 0 Then e = q : Exit For
            Next
            toks.InsertRange(e, {New Token(TokenKind.Space, " "), New Token(TokenKind.Word, "LIMIT"), New Token(TokenKind.Space, " "), New Token(TokenKind.Num, n)})
        Next
    End Sub

    Private Sub CastTypes(toks As List(Of Token))
        For i = toks.Count - 1 To 0 Step -1
            Dim open = NextSig(toks, i + 1)
            If Not IsWord(toks(i), "CAST") OrElse Not IsSym(At(toks, open), "(") Then Continue For
            Dim close = Closing(toks, open), asAt = -1, depth = 0
            For q = open + 1 To close - 1
                If IsSym(toks(q), "(") Then depth += 1
                If IsSym(toks(q), ")") Then depth -= 1
                If depth = 0 AndAlso IsWord(toks(q), "AS") Then asAt = q
            Next
            If asAt < 0 Then Continue For
            Dim type = TypeOf_(toks.GetRange(asAt + 1, close - asAt - 1))
            toks.RemoveRange(asAt + 1, close - asAt - 1)
            toks.Insert(asAt + 1, New Token(TokenKind.Word, " " & type))
        Next
    End Sub

    Private Sub ConvertFunction(toks As List(Of Token))
        For i = toks.Count - 1 To 0 Step -1
            Dim open = NextSig(toks, i + 1)
            If Not IsWord(toks(i), "CONVERT") OrElse Not IsSym(At(toks, open), "(") Then Continue For
            Dim close = Closing(toks, open)
            Dim args = SplitArgs(toks, open, close)
            If args.Count < 2 Then Continue For
            Dim type = TypeOf_(args(0))
            Dim repl As New List(Of Token)
            If type = "timestamp" OrElse type = "date" Then
                repl.Add(New Token(TokenKind.Word, "tsql_datetime("))
                repl.AddRange(args(1))
                repl.Add(New Token(TokenKind.Sym, ", "))
                If args.Count > 2 Then repl.AddRange(args(2)) Else repl.Add(New Token(TokenKind.Word, "NULL"))
                repl.Add(New Token(TokenKind.Sym, If(type = "date", ")::date", ")")))
            Else
                repl.Add(New Token(TokenKind.Word, "CAST("))
                repl.AddRange(args(1))
                repl.Add(New Token(TokenKind.Word, " AS " & type & ")"))
            End If
            toks.RemoveRange(i, close - i + 1)
            toks.InsertRange(i, repl)
        Next
    End Sub

    ' ---- Statements -------------------------------------------------------------------------------------

    ''' <summary>The statements of a T-SQL batch, each translated.</summary>
    Public Function Translate(tsql As String) As List(Of Statement)
        Dim result As New List(Of Statement)
        Dim toks = Tokenize(tsql)
        Dim cur As New List(Of Token), depth = 0
        For i = 0 To toks.Count - 1
            Dim t = toks(i)
            If IsSym(t, "(") Then depth += 1
            If IsSym(t, ")") Then depth -= 1
            If depth = 0 AndAlso IsSym(t, ";") Then
                AddStatement(cur, result)
                Continue For
            End If
            ' Statements without ";" between them: "SET FMTONLY ON select ..." (a SET option ends where the next
            ' statement begins) and "select ... SET FMTONLY OFF" (a SET option, "SET name ON|OFF", begins one).
            If depth = 0 AndAlso t.Kind = TokenKind.Word Then
                Dim optionAt = NextSig(toks, i + 1)
                Dim setOnOff = IsWord(t, "SET") AndAlso optionAt > 0 AndAlso IsOnOff(At(toks, NextSig(toks, optionAt + 1)))
                If setOnOff OrElse (StartsStatement(t) AndAlso IsSetOption(cur)) Then AddStatement(cur, result)
            End If
            cur.Add(t)
        Next
        AddStatement(cur, result)
        Return result
    End Function

    Private Function StartsStatement(t As Token) As Boolean
        Return {"SELECT", "INSERT", "UPDATE", "DELETE", "SET", "EXEC", "EXECUTE", "WITH", "DECLARE", "IF", "BEGIN"}.Contains(t.Text.ToUpperInvariant())
    End Function

    Private Function IsOnOff(t As Token) As Boolean
        Return IsWord(t, "ON") OrElse IsWord(t, "OFF")
    End Function

    Private Function IsSetOption(toks As List(Of Token)) As Boolean
        Dim a = NextSig(toks, 0), b = NextSig(toks, a + 1)
        Return a >= 0 AndAlso b >= 0 AndAlso IsWord(toks(a), "SET") AndAlso toks(b).Kind = TokenKind.Word
    End Function

    Private Sub AddStatement(toks As List(Of Token), result As List(Of Statement))
        Dim first = NextSig(toks, 0)
        If first < 0 Then toks.Clear() : Return
        Dim st As New Statement
        If IsSetOption(toks) Then
            st.IsSet = True
            st.Sql = String.Join(" ", toks.Skip(first + 1).Where(Function(t) t.Kind <> TokenKind.Space).Select(Function(t) t.Text)).ToUpperInvariant()
        Else
            For Each rule In Rules
                rule(toks)
            Next
            For Each t In toks
                If t.Kind = TokenKind.Param Then
                    st.ParamNames.Add(t.Text)
                    t.Text = "$" & st.ParamNames.Count
                End If
            Next
            st.Sql = Join(toks, 0, toks.Count - 1).Trim()
            first = NextSig(toks, 0)
            st.IsQuery = IsWord(toks(first), "SELECT") OrElse IsWord(toks(first), "WITH") OrElse IsSym(toks(first), "(")
        End If
        result.Add(st)
        toks.Clear()
    End Sub

    ''' <summary>The names a text writes (lower-cased as PostgreSQL folds them -> as written). An alias (after AS)
    ''' wins; otherwise the first spelling met.</summary>
    Public Function Spellings(text As String) As Dictionary(Of String, String)
        Dim map As New Dictionary(Of String, String)
        Dim toks = Tokenize(text).Where(Function(t) t.Kind <> TokenKind.Space).ToList()
        For i = 0 To toks.Count - 1
            If toks(i).Kind <> TokenKind.Word AndAlso toks(i).Kind <> TokenKind.Quoted Then Continue For
            Dim name = Unquote(toks(i).Text)
            If (i > 0 AndAlso IsWord(toks(i - 1), "AS")) OrElse Not map.ContainsKey(Fold(name)) Then map(Fold(name)) = name
            ' CREATE TABLE name (column type, ...): also "table.column", for a name two tables spell apart.
            If i >= 2 AndAlso IsWord(toks(i - 1), "TABLE") AndAlso IsWord(toks(i - 2), "CREATE") AndAlso IsSym(At(toks, i + 1), "(") Then
                Dim table = Fold(name), depth = 0
                For q = i + 1 To toks.Count - 2
                    If IsSym(toks(q), "(") Then depth += 1
                    If IsSym(toks(q), ")") Then depth -= 1
                    If depth = 0 Then Exit For
                    If depth = 1 AndAlso (IsSym(toks(q), "(") OrElse IsSym(toks(q), ",")) AndAlso toks(q + 1).Kind <> TokenKind.Sym Then
                        Dim column = Unquote(toks(q + 1).Text)
                        map(table & "." & Fold(column)) = column
                    End If
                Next
            End If
        Next
        Return map
    End Function

    ''' <summary>A name as PostgreSQL folds an unquoted one: ASCII letters to lower case.</summary>
    Public Function Fold(name As String) As String
        Return New String(name.Select(Function(c) If(c >= "A"c AndAlso c <= "Z"c, Char.ToLowerInvariant(c), c)).ToArray())
    End Function

    ' ---- Tokens -----------------------------------------------------------------------------------------

    Public Function Tokenize(s As String) As List(Of Token)
        Dim list As New List(Of Token)
        Dim i = 0
        While i < s.Length
            Dim c = s(i), j = i + 1, kind = TokenKind.Sym
            If Char.IsWhiteSpace(c) Then
                While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                    j += 1
                End While
                kind = TokenKind.Space
            ElseIf c = "-"c AndAlso CharAt(s, i + 1) = "-"c Then
                j = s.IndexOf(ControlChars.Lf, i)
                If j < 0 Then j = s.Length
                kind = TokenKind.Space
            ElseIf c = "/"c AndAlso CharAt(s, i + 1) = "*"c Then
                j = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
                j = If(j < 0, s.Length, j + 2)
                kind = TokenKind.Space
            ElseIf c = "'"c Then
                j = EndQuote(s, i, "'"c) : kind = TokenKind.Str
            ElseIf (c = "N"c OrElse c = "n"c) AndAlso CharAt(s, i + 1) = "'"c Then
                j = EndQuote(s, i + 1, "'"c) : kind = TokenKind.Str
            ElseIf c = "["c Then
                j = EndQuote(s, i, "]"c) : kind = TokenKind.Quoted
            ElseIf c = """"c Then
                j = EndQuote(s, i, """"c) : kind = TokenKind.Quoted
            ElseIf c = "@"c AndAlso IsWordChar(CharAt(s, i + 1)) Then
                While j < s.Length AndAlso IsWordChar(s(j))
                    j += 1
                End While
                kind = TokenKind.Param
            ElseIf Char.IsDigit(c) Then
                While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                    j += 1
                End While
                kind = TokenKind.Num
            ElseIf IsWordChar(c) OrElse c = "@"c Then
                While j < s.Length AndAlso (IsWordChar(s(j)) OrElse s(j) = "@"c)
                    j += 1
                End While
                kind = TokenKind.Word
            End If
            list.Add(New Token(kind, s.Substring(i, j - i)))
            i = j
        End While
        Return list
    End Function

    Private Function EndQuote(s As String, start As Integer, close As Char) As Integer
        Dim pos = start + 1
        Do
            Dim k = s.IndexOf(close, pos)
            If k < 0 Then Return s.Length
            If CharAt(s, k + 1) <> close Then Return k + 1
            pos = k + 2
        Loop
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c
    End Function

    Private Function CharAt(s As String, i As Integer) As Char
        Return If(i < s.Length, s(i), ControlChars.NullChar)
    End Function

    Public Function Unquote(text As String) As String
        If text.StartsWith("[") Then Return text.Substring(1, text.Length - 2).Replace("]]", "]")
        If text.StartsWith("""") Then Return text.Substring(1, text.Length - 2).Replace("""""", """")
        Return text
    End Function

    Private Function At(toks As List(Of Token), i As Integer) As Token
        Return If(i >= 0 AndAlso i < toks.Count, toks(i), Nothing)
    End Function

    Private Function IsWord(t As Token, word As String) As Boolean
        Return t IsNot Nothing AndAlso t.Kind = TokenKind.Word AndAlso String.Equals(t.Text, word, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function IsSym(t As Token, sym As String) As Boolean
        Return t IsNot Nothing AndAlso t.Kind = TokenKind.Sym AndAlso t.Text = sym
    End Function

    Private Function NextSig(toks As List(Of Token), i As Integer) As Integer
        While i >= 0 AndAlso i < toks.Count
            If toks(i).Kind <> TokenKind.Space Then Return i
            i += 1
        End While
        Return -1
    End Function

    Private Function PrevSig(toks As List(Of Token), i As Integer) As Integer
        While i >= 0 AndAlso i < toks.Count
            If toks(i).Kind <> TokenKind.Space Then Return i
            i -= 1
        End While
        Return -1
    End Function

    ''' <summary>The index of the ")" that closes the "(" at open (the last token if none does).</summary>
    Private Function Closing(toks As List(Of Token), open As Integer) As Integer
        Dim depth = 0
        For q = open To toks.Count - 1
            If IsSym(toks(q), "(") Then depth += 1
            If IsSym(toks(q), ")") Then depth -= 1
            If depth = 0 Then Return q
        Next
        Return toks.Count - 1
    End Function

    ''' <summary>The arguments between the parentheses at open and close, cut at their own commas.</summary>
    Private Function SplitArgs(toks As List(Of Token), open As Integer, close As Integer) As List(Of List(Of Token))
        Dim args As New List(Of List(Of Token)) From {New List(Of Token)}
        Dim depth = 0
        For q = open + 1 To close - 1
            If IsSym(toks(q), "(") Then depth += 1
            If IsSym(toks(q), ")") Then depth -= 1
            If depth = 0 AndAlso IsSym(toks(q), ",") Then args.Add(New List(Of Token)) Else args(args.Count - 1).Add(toks(q))
        Next
        Return args
    End Function

    ''' <summary>The PostgreSQL type for the T-SQL type written in toks, e.g. "nvarchar (50)".</summary>
    Private Function TypeOf_(toks As List(Of Token)) As String
        Dim sig = toks.Where(Function(t) t.Kind <> TokenKind.Space).ToList()
        If sig.Count = 0 Then Return ""
        Return PgType(Fold(Unquote(sig(0).Text)), String.Concat(sig.Skip(1).Select(Function(t) t.Text)))
    End Function

    Private Function Join(toks As List(Of Token), first As Integer, last As Integer) As String
        Dim sb As New StringBuilder
        For q = first To last
            sb.Append(toks(q).Text)
        Next
        Return sb.ToString()
    End Function
End Module
