''' <summary>
''' Converts a numeric string into upper-case Spanish words followed by a currency name, for integer
''' parts up to 999,999,999. Letras strips a sign and leading zeros and splits the text at the
''' period into integer digits and cents. It then walks the integer digits from left to right,
''' picking hundreds, tens and units words by each digit's place counted from the right, and adds
''' MIL and MILLON or MILLONES after places 4 and 7. The variable VTCLetras selects dollars (1) or
''' córdobas (0) and is set back to 0 at the end of every call, so callers must set it before each
''' call.
''' </summary>
Module monto_letras
    ''' <summary>
    ''' Being module-level, the words are shared by every caller: each Letras call clears this first
    ''' and leaves the last call's words in it afterwards, without the currency suffix.
    ''' </summary>
    Friend palabras As String = ""
    Public Function Letras(ByVal numero As String) As String
        Dim entero As String = "" 'Almacenará la parte entera del número, a la izquierda del punto o coma decimal.
        Dim decimales As String = "" 'Almacenará la parte decimal, si es que la hubiera
        Dim flag As String = ""
        Dim resultado As String
        Dim long0 As Integer, a, long1 As Integer
        palabras = ""

        'Detectamos si el número es negativo
        flag = "N"
        ' The minus sign is removed and shows up only as a lowercase "menos " prefix; the range
        ' check further down sees the unsigned value.
        If Mid(numero, 1, 1) = "-" Then
            numero = Mid(numero, 2, numero.ToString.Length - 1).ToString()
            palabras = "menos "
        End If

        ' Quitar los ceros a la izquierda
        For a = 1 To numero.ToString.Length
            ' The loop bound is fixed at the starting length, but Exit For stops at the first
            ' non-zero character, e.g. "007.5" becomes "7.5".
            If Mid(numero, 1, 1) = "0" Then
                numero = Trim(Mid(numero, 2, numero.ToString.Length).ToString())
                ' If only zeros were left, any "menos " is dropped, so "-000" yields just the
                ' currency name.
                If Trim(numero.ToString.Length) = 0 Then
                    palabras = ""
                End If
            Else
                Exit For
            End If
        Next a


        ' Contamos la longitud de la cadena de texto
        long1 = Len(numero)


        a = 1
        'Dividimos el número en dos partes entera y decimal
        While a <= long1
            ' Characters before the first period go to entero and all later digits to decimales;
            ' any further period is skipped, e.g. "1.2.3" gives entero "1" and decimales "23".
            If Mid(numero, a, 1) = "." Then
                flag = "S"
            Else
                If flag = "N" Then
                    entero = entero + Mid(numero, a, 1)
                Else
                    decimales = decimales + Mid(numero, a, 1)
                End If
            End If
            a = a + 1
        End While

        ' Only a single fractional digit is padded, so "12.5" prints as 50 /100, while three or
        ' more digits are printed as they are.
        If Len(decimales) = 1 Then 'Acertamos los decimales a dos dígitos
            decimales = decimales & "0"
        End If

        ' flag is reused from here on: "S" means the tens word already covered the units digit, so
        ' the units case must add nothing.
        flag = "N"

        ' EMPIEZA EL PROCESO DE ANALISIS Y CONVERSION
        If Val(numero) <= 999999999 Then
            ' a is the digit's place counted from the right (1 units, 2 tens, 3 hundreds, 4
            ' thousands, 7 millions), and long0 is that same digit's position from the left; for
            ' entero "1234", a=4 reads position 1 ("1") and a=1 reads position 4 ("4").
            For a = Len(entero) To 1 Step -1

                'Contamos la longitud de la cadena LEN(entero)
                long0 = Len(entero) - (a - 1)

                ' Places are grouped by their position within each three-digit group: 3, 6 and 9
                ' are hundreds, 2, 5 and 8 are tens, and 1, 4 and 7 are units.
                Select Case a
                    Case 3, 6, 9
                        ' Analizamos las centenas a:[3, 6, 9]
                        'Segun el valor devuelto, por la funció MID(entero, long0, 1)
                        ' concatenamos el valor en la expreción del la variable palabras:
                        Select Case Mid(entero, long0, 1)
                            Case "1"
                                ' CIEN is used only when both following digits are zero: "100"
                                ' gives CIEN, "101" gives CIENTO UNO.
                                If Mid(entero, long0 + 1, 1) = "0" And Mid(entero, long0 + 2, 1) = "0" Then
                                    palabras = palabras + "CIEN "
                                Else
                                    palabras = palabras + "CIENTO "
                                End If
                            Case "2"
                                palabras = palabras + "DOSCIENTOS "
                            Case "3"
                                palabras = palabras + "TRESCIENTOS "
                            Case "4"
                                palabras = palabras + "CUATROCIENTOS "
                            Case "5"
                                palabras = palabras + "QUINIENTOS "
                            Case "6"
                                palabras = palabras + "SEISCIENTOS "
                            Case "7"
                                palabras = palabras + "SETECIENTOS "
                            Case "8"
                                palabras = palabras + "OCHOCIENTOS "
                            Case "9"
                                palabras = palabras + "NOVECIENTOS "
                        End Select

                    Case 2, 5, 8
                        ' Analizamos las decenas (2, 5 y 8)
                        'Concatenamos el valor detectado en la variable palabras:
                        Select Case Mid(entero, long0, 1)
                            ' A zero tens digit leaves the units word to the units case and also
                            ' clears any "S" left over from a higher group.
                            Case "0"
                                flag = "N"
                            ' Ten to fifteen are single words and set flag to "S" so the units
                            ' digit is not said again; sixteen to nineteen write a prefix that the
                            ' units case completes, e.g. "17" gives DIECI then SIETE, joined as
                            ' DIECISIETE.
                            Case "1"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    flag = "S"
                                    palabras = palabras + "DIEZ "
                                End If
                                If Mid(entero, long0 + 1, 1) = "1" Then
                                    flag = "S"
                                    palabras = palabras + "ONCE "
                                End If
                                If Mid(entero, long0 + 1, 1) = "2" Then
                                    flag = "S"
                                    palabras = palabras + "DOCE "
                                End If
                                If Mid(entero, long0 + 1, 1) = "3" Then
                                    flag = "S"
                                    palabras = palabras + "TRECE "
                                End If
                                If Mid(entero, long0 + 1, 1) = "4" Then
                                    flag = "S"
                                    palabras = palabras + "CATORCE "
                                End If
                                If Mid(entero, long0 + 1, 1) = "5" Then
                                    flag = "S"
                                    palabras = palabras + "QUINCE "
                                End If
                                If Mid(entero, long0 + 1, 1) > "5" Then
                                    flag = "N"
                                    palabras = palabras + "DIECI"
                                End If
                            ' "20" is complete as VEINTE; otherwise VEINTI is joined directly to
                            ' the units word, so "21" becomes VEINTIUNO and "21000" becomes
                            ' VEINTIUN MIL.
                            Case "2"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "VEINTE "
                                    flag = "S"
                                Else
                                    palabras = palabras + "VEINTI"
                                    flag = "N"
                                End If
                            ' From thirty up, the tens word stands alone, and a non-zero unit adds
                            ' "Y " after it, e.g. "45" gives CUARENTA Y CINCO.
                            Case "3"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "TREINTA "
                                    flag = "S"
                                Else
                                    palabras = palabras + "TREINTA Y "
                                    flag = "N"
                                End If
                            Case "4"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "CUARENTA "
                                    flag = "S"
                                Else
                                    palabras = palabras + "CUARENTA Y "
                                    flag = "N"
                                End If
                            Case "5"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "CINCUENTA "
                                    flag = "S"
                                Else
                                    palabras = palabras + "CINCUENTA Y "
                                    flag = "N"
                                End If
                            Case "6"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "SESENTA "
                                    flag = "S"
                                Else
                                    palabras = palabras + "SESENTA Y "
                                    flag = "N"
                                End If
                            Case "7"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "SETENTA "
                                    flag = "S"
                                Else
                                    palabras = palabras + "SETENTA Y "
                                    flag = "N"
                                End If
                            Case "8"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "OCHENTA "
                                    flag = "S"
                                Else
                                    palabras = palabras + "OCHENTA Y "
                                    flag = "N"
                                End If
                            Case "9"
                                If Mid(entero, long0 + 1, 1) = "0" Then
                                    palabras = palabras + "NOVENTA "
                                    flag = "S"
                                Else
                                    palabras = palabras + "NOVENTA Y "
                                    flag = "N"
                                End If
                        End Select

                    Case 1, 4, 7
                        ' Analizamos las unidades del tipo 1, 4, 7
                        'concatenamos el valor detectado en la variable palabras:
                        Select Case Mid(entero, long0, 1)
                            ' UNO is used only in the final units place; in the thousands and
                            ' millions places the digit becomes UN before MIL or MILLON, e.g.
                            ' "1000" gives UN MIL CORDOBAS.
                            Case "1"
                                If flag = "N" Then
                                    If a = 1 Then
                                        palabras = palabras + "UNO "
                                    Else
                                        palabras = palabras + "UN "
                                    End If
                                End If
                            Case "2"
                                If flag = "N" Then
                                    palabras = palabras + "DOS "
                                End If
                            Case "3"
                                If flag = "N" Then
                                    palabras = palabras + "TRES "
                                End If
                            Case "4"
                                If flag = "N" Then
                                    palabras = palabras + "CUATRO "
                                End If
                            Case "5"
                                If flag = "N" Then
                                    palabras = palabras + "CINCO "
                                End If
                            Case "6"
                                If flag = "N" Then
                                    palabras = palabras + "SEIS "
                                End If
                            Case "7"
                                If flag = "N" Then
                                    palabras = palabras + "SIETE "
                                End If
                            Case "8"
                                If flag = "N" Then
                                    palabras = palabras + "OCHO "
                                End If
                            Case "9"
                                If flag = "N" Then
                                    palabras = palabras + "NUEVE "
                                End If
                        End Select
                End Select

                ' MIL follows the thousands unless all three thousands digits are zero.
                If a = 4 Then ' Imprime el calificador: MIL
                    ' For "1000000", Len is 7 and Mid(entero, 2, 3) is "000", so MIL is skipped
                    ' and the result is UN MILLON; "1500000" reads "500" and keeps MIL, giving UN
                    ' MILLON QUINIENTOS MIL. Below seven digits MIL is always added, because after
                    ' zero stripping the leading thousands digit is non-zero.
                    If Len(entero) <= 6 OrElse Mid(entero, Len(entero) - 5, 3) <> "000" Then
                        palabras = palabras + "MIL "
                    End If
                End If

                If a = 7 Then ' Imprime el calificador: MILLON o MILLONES
                    ' The singular form is used only for exactly seven digits starting with 1;
                    ' eight or nine digits always take MILLONES, e.g. "21000000" gives VEINTIUN
                    ' MILLONES.
                    If Len(entero) = 7 And Mid(entero, 1, 1) = "1" Then
                        palabras = palabras + "MILLON "
                    Else
                        palabras = palabras + "MILLONES "
                    End If
                End If

            Next a
            'Devuelve el resultado final

            resultado = ""
            'Si existen decimales y está definida la moneda entoces la añadimos a la fracción decimal
            If decimales <> "" Then
                ' Cents are printed as their raw digits over 100, e.g. "1234.5" gives UN MIL
                ' DOSCIENTOS TREINTA Y CUATRO CORDOBAS CON 50 /100, and "0.50" gives just CORDOBAS
                ' CON 50 /100.
                If VTCLetras = 1 Then 'Quiere decir que vamos a imprimir dólares
                    resultado = palabras + "DOLARES CON " + decimales + " /100"
                ElseIf VTCLetras = 0 Then 'Quiere decir que vamos a imprimir córdobas
                    resultado = palabras + "CORDOBAS CON " + decimales + " /100"
                End If
            Else 'Si no existe decimales la moneda es un entero
                ' If VTCLetras is neither 0 nor 1, neither branch runs and the empty resultado set
                ' just above is returned.
                If VTCLetras = 1 Then 'Quiere decir que vamos a imprimir dólares
                    resultado = palabras + "DOLARES"
                ElseIf VTCLetras = 0 Then 'Quiere decir que vamos a imprimir córdobas
                    resultado = palabras + "CORDOBAS"
                End If
            End If

        Else 'Si el número es mayor a 999999999
            ' Any input whose Val exceeds 999999999, counting the fraction (so "999999999.5" too),
            ' yields an empty string, not an error.
            resultado = ""
        End If
        ' The reset runs on every path, including the out-of-range one, so a call that follows
        ' without setting VTCLetras gets córdobas.
        VTCLetras = 0
        Return resultado 'Retornamos el resultado de la converión
    End Function
End Module
