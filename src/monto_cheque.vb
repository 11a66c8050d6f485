''' <summary>
''' Spells out a numeric string as uppercase Spanish words for a cheque, up to 999,999,999, with any
''' fraction written as digits over 100. LetrasCheque removes a sign and leading zeros and splits
''' the text at the decimal point. It then walks the integer digits from the highest place value
''' down, adding hundreds, tens and unit words plus the MIL and MILLON/MILLONES scale words. The
''' words build up in the module field palabras, which each call clears first and then returns.
''' </summary>
Module monto_cheque
    ''' <summary>
    ''' Holds the words from the latest LetrasCheque call; the next call overwrites it.
    ''' </summary>
    Friend palabras As String = ""

    Public Function LetrasCheque(numero As String) As String
        Dim entera As String = ""
        Dim decimal_Renamed As String = ""
        Dim flag As String = ""
        Dim l_decimales As Integer
        Dim unidad As Integer
        Dim i As Integer
        Dim tamaño_letras As Integer

        palabras = ""
        flag = "N"
        ' A leading minus is removed before any other parsing and kept as the prefix "menos ", so
        ' "-5" yields "menos CINCO ".
        If Mid(numero, 1, 1) = "-" Then
            numero = Mid(numero, 2, numero.ToString.Length - 1).ToString()
            palabras = "menos "
        End If

        l_decimales = numero.ToString.Length

        For i = 1 To l_decimales
            If Mid(numero, 1, 1) = "0" Then
                numero = Trim(Mid(numero, 2, numero.ToString.Length).ToString())
                ' An input of only zeros, even "-000", empties numero and clears palabras, so the
                ' sign word is dropped. "0.50" stops stripping at the dot and yields just "CON 50
                ' /100".
                If Trim(numero.ToString.Length) = 0 Then palabras = ""
            Else
                Exit For
            End If
        Next

        tamaño_letras = Len(numero)
        i = 1
        ' Characters before the first dot go to entera; every later character except further dots
        ' goes to decimal_Renamed.
        While i <= tamaño_letras
            If Mid(numero, i, 1) = "." Then
                flag = "S"
            Else
                ' Aquí se pobla toda la cadena antes del decimal
                If flag = "N" Then
                    entera = entera + Mid(numero, i, 1)
                Else
                    ' Aquí se pobla toda la cadena después del decimal
                    decimal_Renamed = decimal_Renamed + Mid(numero, i, 1)
                End If
            End If
            i = i + 1
        End While

        'la parte decimal del numero la divide en 2 digitos
        'si la longitud es de 1 se le agrega un 0 y la longitud sera de 2
        If Len(decimal_Renamed) = 1 Then decimal_Renamed = decimal_Renamed + "0"
        'asigna a la variable flag un valor
        flag = "N"

        ' The check uses the whole value including the fraction, so "999999999.50" also returns an
        ' empty string. Nine integer digits is the most the place-value cases below handle.
        If Val(numero) > 999999999 Then
            LetrasCheque = ""
            Exit Function
        End If

        ' Only the integer part's length drives the word loop, so the dot and fraction never reach
        ' it.
        tamaño_letras = Len(entera)

        ' i is the place value counted from the right (1 = units, 4 = thousands, 7 = millions) and
        ' unidad is the same digit's position from the left. For entera "1234", i = 4 gives unidad
        ' = 1 and i = 1 gives unidad = 4.
        For i = tamaño_letras To 1 Step -1
            unidad = Len(entera) - (i - 1)
            Select Case i
                Case 3, 6, 9

                    Select Case Mid(entera, unidad, 1)
                        Case "1"
                            ' CIEN is used only when the next two digits are both zero, so 100
                            ' gives "CIEN " and 101 gives "CIENTO UNO ". At i = 6 this yields
                            ' "CIEN MIL " for 100000.
                            If Mid(entera, unidad + 1, 1) = "0" And Mid(entera, unidad + 2, 1) = "0" Then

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

                ' For tens, flag "S" means the tens word already covers the unit digit (10 to 15
                ' and round tens), so the units case prints nothing; "N" lets the unit word
                ' follow. A zero tens digit leaves flag at "N".
                Case 2, 5, 8
                    flag = "N"

                    Select Case Mid(entera, unidad, 1)
                        Case "1"

                            If Mid(entera, unidad + 1, 1) = "0" Then
                                flag = "S"
                                palabras = palabras + "DIEZ "
                            End If
                            If Mid(entera, unidad + 1, 1) = "1" Then
                                flag = "S"
                                palabras = palabras + "ONCE "
                            End If
                            If Mid(entera, unidad + 1, 1) = "2" Then
                                flag = "S"
                                palabras = palabras + "DOCE "
                            End If
                            If Mid(entera, unidad + 1, 1) = "3" Then
                                flag = "S"
                                palabras = palabras + "TRECE "
                            End If
                            If Mid(entera, unidad + 1, 1) = "4" Then
                                flag = "S"
                                palabras = palabras + "CATORCE "
                            End If
                            If Mid(entera, unidad + 1, 1) = "5" Then
                                flag = "S"
                                palabras = palabras + "QUINCE "
                            End If
                            'Aqui agrega DIECI antes de los numeros restantes

                            If Mid(entera, unidad + 1, 1) > "5" Then
                                flag = "N"
                                ' DIECI has no trailing space, so the unit word added next joins
                                ' it: 16 becomes "DIECISEIS ".
                                palabras = palabras + "DIECI"
                            End If

                        Case "2"

                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "VEINTE "
                                flag = "S"
                            Else
                                ' VEINTI fuses with the unit the same way, giving "VEINTIUNO " for
                                ' 21 and "VEINTIUN MIL " for 21000.
                                palabras = palabras + "VEINTI"
                                flag = "N"
                            End If

                        Case "3"

                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "TREINTA "
                                flag = "S"
                            Else
                                palabras = palabras + "TREINTA Y "
                                flag = "N"
                            End If
                        Case "4"
                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "CUARENTA "
                                flag = "S"
                            Else
                                palabras = palabras + "CUARENTA Y "
                                flag = "N"
                            End If

                        Case "5"
                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "CINCUENTA "
                                flag = "S"
                            Else
                                palabras = palabras + "CINCUENTA Y "
                                flag = "N"
                            End If

                        Case "6"
                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "SESENTA "
                                flag = "S"
                            Else
                                palabras = palabras + "SESENTA Y "
                                flag = "N"
                            End If
                        Case "7"
                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "SETENTA "
                                flag = "S"
                            Else
                                palabras = palabras + "SETENTA Y "
                                flag = "N"
                            End If
                        Case "8"
                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "OCHENTA "
                                flag = "S"
                            Else
                                palabras = palabras + "OCHENTA Y "
                                flag = "N"
                            End If
                        Case "9"
                            If Mid(entera, unidad + 1, 1) = "0" Then
                                palabras = palabras + "NOVENTA "
                                flag = "S"
                            Else
                                palabras = palabras + "NOVENTA Y "
                                flag = "N"
                            End If
                    End Select

                ' A zero unit digit adds nothing, and the flag left by the tens case decides
                ' whether the word prints. In the leading group of a 1-, 4- or 7-digit number
                ' there is no tens digit, so flag still holds the "N" set before the loop.
                Case 1, 4, 7

                    Select Case Mid(entera, unidad, 1)
                        Case "1"
                            If flag = "N" Then
                                ' Only the final units position says UNO; a 1 before MIL or MILLON
                                ' becomes UN, so 1001 gives "UN MIL UNO ".
                                If i = 1 Then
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

            If i = 4 Then

                ' MIL follows the thousands position even when that digit is zero, as in 100000.
                ' It is skipped for seven or more digits when the thousands group is "000", so
                ' 2000000 gives "DOS MILLONES ".
                If Len(entera) <= 6 OrElse Mid(entera, Len(entera) - 5, 3) <> "000" Then palabras = palabras + "MIL "
            End If

            If i = 7 Then
                ' The singular applies only to a seven-digit number starting with 1. Any other
                ' millions value, such as 21000000, gets "VEINTIUN MILLONES ".
                If Len(entera) = 7 And Mid(entera, 1, 1) = "1" Then
                    palabras = palabras + "MILLON "
                Else
                    palabras = palabras + "MILLONES "
                End If
            End If
        Next

        ' The fraction stays as digits: "1234.5" becomes "UN MIL DOSCIENTOS TREINTA Y CUATRO CON
        ' 50 /100". Only a one-digit fraction is padded; longer ones appear as typed. Without a
        ' fraction, the trailing space after the last word remains.
        If decimal_Renamed <> "" Then
            Return palabras + "CON " + decimal_Renamed + " /100"
        Else
            Return palabras
        End If

    End Function

End Module
