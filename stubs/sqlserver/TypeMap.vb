' SQL Server stand-in (not the real server): PostgreSQL's column types as TDS column types, so that SqlClient
' hands back the .NET types the program expects (integer -> Int32, smallint -> Int16, numeric -> Decimal,
' money -> Decimal, double precision -> Double, timestamp/date -> DateTime, text/varchar/citext -> String,
' boolean -> Boolean, ...), and the values of TDS parameters as .NET values.

''' <summary>Writes TDS data, little-endian.</summary>
Public Class TdsWriter
    Public ReadOnly Buffer As New MemoryStream()
    Private ReadOnly w As New BinaryWriter(Buffer)

    Public Sub B(v As Integer)
        w.Write(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        w.Write(CUShort(v And &HFFFF))
    End Sub
    Public Sub I32(v As Integer)
        w.Write(v)
    End Sub
    Public Sub U32(v As UInteger)
        w.Write(v)
    End Sub
    Public Sub I64(v As Long)
        w.Write(v)
    End Sub
    Public Sub U64(v As ULong)
        w.Write(v)
    End Sub
    Public Sub Dbl(v As Double)
        w.Write(v)
    End Sub
    Public Sub Sgl(v As Single)
        w.Write(v)
    End Sub
    Public Sub Bytes(v As Byte())
        w.Write(v)
    End Sub
    ''' <summary>B_VARCHAR: length in characters (one byte), then UCS-2.</summary>
    Public Sub BVarChar(s As String)
        B(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    ''' <summary>US_VARCHAR: length in characters (two bytes), then UCS-2.</summary>
    Public Sub UsVarChar(s As String)
        U16(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    ''' <summary>A token with a two-byte length: its type, the length of body, then body.</summary>
    Public Sub Token(type As Integer, body As TdsWriter)
        B(type)
        U16(CInt(body.Buffer.Length))
        Bytes(body.Buffer.ToArray())
    End Sub
End Class

''' <summary>A column of a result, as TDS describes it.</summary>
Public Class TdsColumn
    Public Const INTN = &H26, BITN = &H68, FLTN = &H6D, DECIMALN = &H6A, MONEYN = &H6E, DATETIMN = &H6F,
                 GUIDTYPE = &H24, NVARCHAR = &HE7, BIGVARBIN = &HA5
    ''' <summary>SQL_Latin1_General_CP1_CI_AS, SQL Server's default collation.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly Day0 As New Date(1900, 1, 1)

    Public Name As String
    Public TdsType As Integer
    ''' <summary>Bytes of the fixed types; characters (NVARCHAR) or bytes (BIGVARBIN), -1 for MAX.</summary>
    Public Size As Integer
    Public Precision As Integer, Scale As Integer
    ' Browse mode (SqlCommandBuilder): the base table (1-based in TABNAME, 0 for an expression) and column.
    Public TableNum As Integer, BaseName As String, IsKey As Boolean, IsIdentity As Boolean, IsExpression As Boolean

    ''' <summary>The TDS column for a PostgreSQL type (its internal name, e.g. int4, and its display name, e.g.
    ''' numeric(18,2)); values are the column's values, which set the scale of an unbounded numeric and MAX.</summary>
    Public Shared Function FromPostgres(name As String, pgType As String, displayName As String, values As IEnumerable(Of Object)) As TdsColumn
        Dim c As New TdsColumn With {.Name = name}
        Dim facets = Regex.Match(displayName, "\((\d+)(?:,(\d+))?\)")
        Select Case pgType
            Case "int2" : c.TdsType = INTN : c.Size = 2
            Case "int4" : c.TdsType = INTN : c.Size = 4
            Case "int8" : c.TdsType = INTN : c.Size = 8
            Case "bool" : c.TdsType = BITN : c.Size = 1
            Case "float4" : c.TdsType = FLTN : c.Size = 4
            Case "float8" : c.TdsType = FLTN : c.Size = 8
            Case "money" : c.TdsType = MONEYN : c.Size = 8
            Case "timestamp", "timestamptz", "date" : c.TdsType = DATETIMN : c.Size = 8
            Case "uuid" : c.TdsType = GUIDTYPE : c.Size = 16
            Case "numeric"
                ' Every decimal column gets length 17 here whatever its precision, whereas SQL
                ' Server sends 5, 9, 13 or 17 bytes according to the column's precision.
                c.TdsType = DECIMALN : c.Size = 17
                If facets.Success Then
                    c.Precision = CInt(facets.Groups(1).Value)
                    c.Scale = If(facets.Groups(2).Success, CInt(facets.Groups(2).Value), 0)
                Else
                    c.Precision = 38
                    c.Scale = values.Select(Function(v) If(TypeOf v Is Decimal, (Decimal.GetBits(CDec(v))(3) >> 16) And &HFF, 0)).DefaultIfEmpty(0).Max()
                End If
            Case "bytea"
                c.TdsType = BIGVARBIN
                c.Size = If(values.Any(Function(v) TypeOf v Is Byte() AndAlso CType(v, Byte()).Length > 8000), -1, 8000)
            Case Else
                c.TdsType = NVARCHAR
                Dim longest = values.Select(Function(v) If(v Is Nothing, 0, Text(v).Length)).DefaultIfEmpty(0).Max()
                c.Size = If(facets.Success, CInt(facets.Groups(1).Value), 4000)
                If longest > c.Size Then c.Size = longest
                If c.Size > 4000 Then c.Size = -1
        End Select
        Return c
    End Function

    ''' <summary>The column's part of COLMETADATA.</summary>
    Public Sub WriteMeta(w As TdsWriter)
        w.U32(0)                                              ' user type
        ' Every column is flagged nullable here, whereas SQL Server sets that flag from each
        ' column's own definition.
        w.U16(1 Or If(IsExpression, 0, 8) Or If(IsIdentity, &H10, 0))  ' nullable, updatable unless an expression, identity
        w.B(TdsType)
        Select Case TdsType
            Case DECIMALN : w.B(Size) : w.B(Precision) : w.B(Scale)
            ' Every NVARCHAR column reports this one fixed collation, whereas SQL Server sends the
            ' collation of each column.
            Case NVARCHAR : w.U16(If(Size < 0, &HFFFF, Size * 2)) : w.Bytes(Collation)
            Case BIGVARBIN : w.U16(If(Size < 0, &HFFFF, Size))
            Case Else : w.B(Size)
        End Select
        w.BVarChar(Name)
    End Sub

    ''' <summary>The value in a ROW token (Nothing or DBNull: NULL).</summary>
    Public Sub WriteValue(w As TdsWriter, v As Object)
        If v Is Nothing OrElse v Is DBNull.Value Then
            If TdsType = NVARCHAR OrElse TdsType = BIGVARBIN Then
                If Size < 0 Then w.U64(ULong.MaxValue) Else w.U16(&HFFFF)
            Else
                w.B(0)
            End If
            Return
        End If
        Select Case TdsType
            Case INTN
                w.B(Size)
                Select Case Size
                    Case 2 : w.U16(CShort(v))
                    Case 4 : w.I32(CInt(v))
                    Case Else : w.I64(CLng(v))
                End Select
            Case BITN : w.B(1) : w.B(If(CBool(v), 1, 0))
            Case FLTN
                w.B(Size)
                If Size = 4 Then w.Sgl(CSng(v)) Else w.Dbl(CDbl(v))
            Case MONEYN
                Dim n = CLng(Decimal.Round(CDec(v) * 10000D))
                w.B(8) : w.I32(CInt(n >> 32)) : w.U32(CUInt(n And &HFFFFFFFFL))
            Case DATETIMN
                Dim d = AsDate(v)
                Dim days = (d.Date - Day0).Days, ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0    ' 23:59:59.999 rounds up to the next day
                w.B(8) : w.I32(days) : w.U32(CUInt(ticks))
            Case DECIMALN
                Dim d = CDec(v)
                Dim digits = BigInteger.Parse(Math.Abs(d).ToString("F" & Scale, CultureInfo.InvariantCulture).Replace(".", ""))
                Dim mag = digits.ToByteArray()
                w.B(17) : w.B(If(d < 0, 0, 1))
                For q = 0 To 15
                    w.B(If(q < mag.Length, mag(q), 0))
                Next
            Case GUIDTYPE : w.B(16) : w.Bytes(CType(v, Guid).ToByteArray())
            Case Else
                Dim data = If(TdsType = BIGVARBIN, CType(v, Byte()), Encoding.Unicode.GetBytes(Text(v)))
                If Size < 0 Then      ' PLP: total length, one chunk, terminator
                    w.U64(CULng(data.Length))
                    If data.Length > 0 Then w.U32(CUInt(data.Length)) : w.Bytes(data)
                    w.U32(0)
                Else
                    w.U16(data.Length) : w.Bytes(data)
                End If
        End Select
    End Sub

    Private Shared Function AsDate(v As Object) As Date
        If TypeOf v Is DateOnly Then Return CType(v, DateOnly).ToDateTime(TimeOnly.MinValue)
        Dim d = CDate(v)
        Return If(d.Kind = DateTimeKind.Utc, d.ToLocalTime(), d)
    End Function

    ''' <summary>A value as text, culture-free.</summary>
    Public Shared Function Text(v As Object) As String
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", CultureInfo.InvariantCulture).TrimEnd("."c)
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
        If TypeOf v Is Single Then Return CSng(v).ToString("R", CultureInfo.InvariantCulture)
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function
End Class

''' <summary>A parameter of an RPC request.</summary>
Public Class TdsParam
    Public Name As String
    Public Value As Object
    ''' <summary>The PostgreSQL type of the TDS type, for a statement that needs typed parameters.</summary>
    Public PgType As NpgsqlDbType

    ''' <summary>Reads TYPE_INFO and the value of one parameter.</summary>
    Public Shared Function Read(r As BinaryReader, name As String) As TdsParam
        Dim p As New TdsParam With {.Name = name}
        Dim type = r.ReadByte()
        Select Case type
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24                     ' INTN BITN FLTN MONEYN DATETIMN GUID
                r.ReadByte()
                Dim len = r.ReadByte()
                Dim b = r.ReadBytes(len)
                p.PgType = NpgsqlDbType.Integer
                If len > 0 Then p.Value = FixedValue(type, b, p.PgType)
            Case &H6A, &H6C                                             ' DECIMALN NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim scale = r.ReadByte(), len = r.ReadByte()
                p.PgType = NpgsqlDbType.Numeric
                If len > 0 Then
                    Dim positive = r.ReadByte() = 1
                    Dim mag As New BigInteger(r.ReadBytes(len - 1).Concat({CByte(0)}).ToArray())
                    Dim s = mag.ToString().PadLeft(scale + 1, "0"c)
                    If scale > 0 Then s = s.Insert(s.Length - scale, ".")
                    p.Value = Decimal.Parse(If(positive, "", "-") & s, CultureInfo.InvariantCulture)
                End If
            Case &H28, &H29, &H2A                                       ' DATEN TIMEN DATETIME2N
                Dim scale = If(type = &H28, 0, r.ReadByte()), len = r.ReadByte()
                p.PgType = If(type = &H28, NpgsqlDbType.Date, If(type = &H29, NpgsqlDbType.Time, NpgsqlDbType.Timestamp))
                If len > 0 Then
                    Dim b = r.ReadBytes(len)
                    Dim tlen = If(type = &H28, 0, len - If(type = &H29, 0, 3))
                    Dim t = New BigInteger(b.Take(tlen).Concat({CByte(0)}).ToArray()) * BigInteger.Pow(10, 7 - scale)
                    Dim time = New TimeSpan(CLng(t))
                    If type = &H29 Then
                        p.Value = time
                    Else
                        Dim days = b(tlen) Or (CInt(b(tlen + 1)) << 8) Or (CInt(b(tlen + 2)) << 16)
                        p.Value = New Date(1, 1, 1).AddDays(days).Add(time)
                    End If
                End If
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD                     ' NVARCHAR NCHAR BIGVARCHR BIGCHAR BIGVARBIN BIGBINARY
                Dim max = r.ReadUInt16()
                Dim isText = type <> &HA5 AndAlso type <> &HAD
                ' The five collation bytes are skipped unread, so single-byte text is always
                ' decoded as code page 1252, whereas SQL Server decodes it with the code page of
                ' the parameter's collation.
                If isText Then r.ReadBytes(5)
                Dim b As Byte()
                If max = &HFFFF Then
                    b = ReadPlp(r)
                Else
                    Dim len = r.ReadUInt16()
                    b = If(len = &HFFFF, Nothing, r.ReadBytes(len))
                End If
                p.PgType = If(isText, NpgsqlDbType.Text, NpgsqlDbType.Bytea)
                If b IsNot Nothing Then
                    If Not isText Then
                        p.Value = b
                    Else
                        p.Value = If(type = &HE7 OrElse type = &HEF, Encoding.Unicode, Encoding.GetEncoding(1252)).GetString(b)
                    End If
                End If
            Case &H23, &H63, &H22                                       ' TEXT NTEXT IMAGE
                r.ReadInt32()
                If type <> &H22 Then r.ReadBytes(5)
                Dim len = r.ReadInt32()
                p.PgType = If(type = &H22, NpgsqlDbType.Bytea, NpgsqlDbType.Text)
                If len >= 0 Then
                    Dim b = r.ReadBytes(len)
                    p.Value = If(type = &H22, CObj(b), If(type = &H63, Encoding.Unicode, Encoding.GetEncoding(1252)).GetString(b))
                End If
            Case Else
                ' Any other type, such as DATETIMEOFFSETN (0x2B) or XML, is refused here, whereas
                ' SQL Server accepts parameters of those types.
                Throw New NotSupportedException("TDS type 0x" & type.ToString("X2") & " of parameter " & name)
        End Select
        Return p
    End Function

    Private Shared Function FixedValue(type As Byte, b As Byte(), ByRef pgType As NpgsqlDbType) As Object
        Select Case type
            Case &H26
                pgType = If(b.Length = 8, NpgsqlDbType.Bigint, If(b.Length = 4, NpgsqlDbType.Integer, NpgsqlDbType.Smallint))
                Select Case b.Length
                    Case 1 : Return CShort(b(0))
                    Case 2 : Return BitConverter.ToInt16(b, 0)
                    Case 4 : Return BitConverter.ToInt32(b, 0)
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H68
                pgType = NpgsqlDbType.Boolean
                Return b(0) <> 0
            Case &H6D
                pgType = If(b.Length = 4, NpgsqlDbType.Real, NpgsqlDbType.Double)
                Return If(b.Length = 4, CObj(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6E
                pgType = NpgsqlDbType.Numeric
                Dim n = If(b.Length = 4, BitConverter.ToInt32(b, 0), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4))
                Return CDec(n) / 10000D
            Case &H6F
                pgType = NpgsqlDbType.Timestamp
                If b.Length = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0))
            Case Else
                pgType = NpgsqlDbType.Uuid
                Return New Guid(b)
        End Select
    End Function

    Private Shared Function ReadPlp(r As BinaryReader) As Byte()
        If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim chunk = r.ReadUInt32()
            If chunk = 0 Then Return ms.ToArray()
            ms.Write(r.ReadBytes(CInt(chunk)))
        Loop
    End Function

    ''' <summary>The parameter for Npgsql: untyped text that PostgreSQL reads as the type its place calls for
    ''' (a citext column, an integer, a timestamp ...), or, when typed, the TDS type's own.</summary>
    Public Function ToNpgsql(typed As Boolean) As NpgsqlParameter
        If Value Is Nothing Then Return New NpgsqlParameter With {.Value = DBNull.Value, .NpgsqlDbType = If(typed, PgType, NpgsqlDbType.Unknown)}
        If typed OrElse TypeOf Value Is Byte() Then Return New NpgsqlParameter With {.Value = Value, .NpgsqlDbType = PgType}
        Return New NpgsqlParameter With {.Value = TdsColumn.Text(Value), .NpgsqlDbType = NpgsqlDbType.Unknown}
    End Function
End Class
