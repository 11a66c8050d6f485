''' <summary>
''' Validates a payment amount and two optional withholding amounts, then stores them in the shared
''' variables VRDGI, VRALC and VMCOtros. It closes itself and calls FrmRecibosCobros.cobros or
''' cobros_Otros, chosen by ISCOtros, then resets that form's invoice and amount fields.
''' </summary>
Public Class FrmReciboDPagos

    Private Sub btnagregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagregar.Click
        ' The amount is required, but either withholding box may be left blank and then counts as
        ' zero.
        If Not IsNumeric(txtmonto.Text) OrElse (txtRDGI.Text <> "" AndAlso Not IsNumeric(txtRDGI.Text)) OrElse (txtRTALC.Text <> "" AndAlso Not IsNumeric(txtRTALC.Text)) Then
            MsgBox("Ingrese valores numéricos válidos.")
            Exit Sub
        End If
        If txtRDGI.Text <> "" Then
            VRDGI = CDec(txtRDGI.Text)
        Else
            VRDGI = 0
        End If
        If txtRTALC.Text <> "" Then
            VRALC = CDec(txtRTALC.Text)
        Else
            VRALC = 0
        End If
        ' All three values are set before the receipts form's routines run.
        VMCOtros = CDec(txtmonto.Text)
        Me.Close()
        If ISCOtros = 0 Then
            FrmRecibosCobros.cobros()
        Else
            FrmRecibosCobros.cobros_Otros()
        End If
        ' Clears the invoice and amount boxes after posting, so the next entry starts empty.
        FrmRecibosCobros.cbfacturas.Text = 0
        FrmRecibosCobros.txtmonto.Text = 0
    End Sub

    Private Sub txtRDGI_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRDGI.GotFocus
        ' Withholdings come from the amount before the 15% tax: 2% here and 1% for the
        ' municipality, so 1150 gives 20.00 and 10.00. Refocusing overwrites manual edits.
        If IsNumeric(txtmonto.Text) Then
            txtRDGI.Text = Format(CDbl(CDec(txtmonto.Text)) / 1.15 * 0.02, " #,##0.00")
        End If
    End Sub

    Private Sub txtRTALC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRTALC.GotFocus
        If IsNumeric(txtmonto.Text) Then
            ' This box is also overwritten each time it gains focus.
            txtRTALC.Text = Format(CDbl(CDec(txtmonto.Text)) / 1.15 * 0.01, " #,##0.00")
        End If
    End Sub
End Class
