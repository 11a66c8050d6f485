' Keeps a payroll entry's total earned and net pay in step with the form's boxes. Cargar fills
' ListViewE with the period's Nomina rows that have Estado 0. Selecting a row copies that
' employee's code and pay into the boxes. A click, or a change to the bonus, subsidy or INSS
' boxes, then recomputes the earned salary, the total earned (held in VTDevengado) and the net
' pay. Other incomes collect in ListViewOI, and Calculos_OIngresos sums them into txtOtros before
' the same recalculation runs. Each date picker is held inside the period set by dtpPFInicio and
' dtpPFFin, and btnEliminar deletes the entry's Nomina row before closing.
Partial Public Class FrmDNomina
    Inherits System.Windows.Forms.Form

#Region " BUSCAR EN LISTVIEW TIPO 1"
    ''' <summary>
    ''' Click follows SelectedIndexChanged, so the boxes already hold the chosen employee's pay
    ''' here. Empty boxes become 0 first so that CDec can read them.
    ''' </summary>
    Private Sub ListViewE_Click(sender As Object, e As EventArgs) Handles ListViewE.Click
        ' SubItems(1) is the name column that Cargar builds from Nombres and Apellidos.
        cbEmpleado.Text = Trim(ListViewE.SelectedItems.Item(0).SubItems(1).Text)
        If txtsdevengado.Text = "" Then txtsdevengado.Text = 0
        If txtdlaborado.Text = "" Then txtdlaborado.Text = 0
        If txtsalariob.Text = "" Then txtsalariob.Text = 0
        If txtcomision.Text = "" Then txtcomision.Text = 0
        If txtsubsidio.Text = "" Then txtsubsidio.Text = 0
        If txtOtros.Text = "" Then txtOtros.Text = 0
        If txtGPP.Text = "" Then txtGPP.Text = 0
        ' Earned salary is the basic salary divided by 30, times the days worked: 9,000 / 30 =
        ' 300, and 300 × 15 days = 4,500.00.
        txtsdevengado.Text = Format((((CDec(txtsalariob.Text) / 30) * CDec(txtdlaborado.Text))), " #,##0.00")
        ' The total earned adds commission, both subsidies, txtGPP, other incomes and the HET, VT
        ' and FT amounts to the earned salary.
        VTDevengado = CDec(txtsdevengado.Text) + CDec(txtcomision.Text) + CDec(txtsubsidio.Text) + CDec(txtsubsidioT.Text) + CDec(txtGPP.Text) + CDec(txtOtros.Text) + CDec(txtHETMonto.Text) + CDec(txtVTMonto.Text) + CDec(txtFTMonto.Text)
        txtTDevengado.Text = Format((VTDevengado), " #,##0.00")
    End Sub
#End Region


    ''' <summary>
    ''' txtVAP is written by txtVTMonto_TextChanged and txtVMonto_TextChanged. Each key press has
    ''' its character overwritten before the box takes it, so typing does not change the box.
    ''' </summary>
    Private Sub txtVAP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVAP.KeyPress
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' As with txtVAP, each key press is overwritten, so txtInssP keeps only what code writes into
    ''' it.
    ''' </summary>
    Private Sub txtInssP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInssP.KeyPress
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Same as txtInssP: key presses are overwritten, so only code changes txtinatec.
    ''' </summary>
    Private Sub txtinatec_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtinatec.KeyPress
        e.KeyChar = ""
    End Sub

#Region " CALCULAR TOTAL DEVENGADO  "

    'CALCULOS
    Private Sub ckbAguinaldo_CheckedChanged(sender As Object, e As EventArgs) Handles ckbAguinaldo.CheckedChanged
        ' Checking the box does nothing here. Unchecking sets txtGPP to 0, which raises
        ' txtGPP_TextChanged when the text differs; that recomputes the totals and refills
        ' txtGAguinaldo from txtVAP.
        If ckbAguinaldo.Checked = True Then
        Else
            txtGPP.Text = 0
        End If
    End Sub

    'CALCULOS
    Private Sub txtGPP_TextChanged(sender As Object, e As EventArgs) Handles txtGPP.TextChanged
        ' The same recalculation as ListViewE_Click, with txtsubsidioT also defaulted to 0,
        ' followed by a choice for txtGAguinaldo.
        If txtsdevengado.Text = "" Then txtsdevengado.Text = 0
        If txtdlaborado.Text = "" Then txtdlaborado.Text = 0
        If txtsalariob.Text = "" Then txtsalariob.Text = 0
        If txtcomision.Text = "" Then txtcomision.Text = 0
        If txtsubsidio.Text = "" Then txtsubsidio.Text = 0
        If txtsubsidioT.Text = "" Then txtsubsidioT.Text = 0
        If txtOtros.Text = "" Then txtOtros.Text = 0
        If txtGPP.Text = "" Then txtGPP.Text = 0
        txtsdevengado.Text = Format((((CDec(txtsalariob.Text) / 30) * CDec(txtdlaborado.Text))), " #,##0.00")
        VTDevengado = CDec(txtsdevengado.Text) + CDec(txtcomision.Text) + CDec(txtsubsidio.Text) + CDec(txtsubsidioT.Text) + CDec(txtGPP.Text) + CDec(txtOtros.Text) + CDec(txtHETMonto.Text) + CDec(txtVTMonto.Text) + CDec(txtFTMonto.Text)
        txtTDevengado.Text = Format((VTDevengado), " #,##0.00")
        ' VB compares the text as a number here. A value such as 1200 sends 0 to txtGAguinaldo,
        ' while 0 copies txtVAP across.
        If txtGPP.Text <> 0 Then
            txtGAguinaldo.Text = 0
        Else
            txtGAguinaldo.Text = txtVAP.Text
        End If
    End Sub
#End Region

#Region " VALIDAR DTP'S "

    ''' <summary>
    ''' The bounds are inclusive. A date outside the period shows a message and is set back to the
    ''' period's end; that assignment raises ValueChanged again, and the second check passes when
    ''' dtpPFInicio is not after dtpPFFin. dtpVFecha, dtpFFecha, dtpPFecha, dtpAbFecha, dtpAFecha
    ''' and dtpOIFecha below repeat this rule.
    ''' </summary>
    Private Sub dtpHEFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpHEFecha.ValueChanged
        If dtpHEFecha.Value >= dtpPFInicio.Value And dtpHEFecha.Value <= dtpPFFin.Value Then
        Else
            MsgBox("Fecha no Valida", MsgBoxStyle.Information, "SAIS")
            dtpHEFecha.Text = dtpPFFin.Text
        End If
    End Sub

    Private Sub dtpVFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpVFecha.ValueChanged
        If dtpVFecha.Value >= dtpPFInicio.Value And dtpVFecha.Value <= dtpPFFin.Value Then
        Else
            MsgBox("Fecha no Valida", MsgBoxStyle.Information, "SAIS")
            dtpVFecha.Text = dtpPFFin.Text
        End If
    End Sub

    Private Sub dtpFFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpFFecha.ValueChanged
        If dtpFFecha.Value >= dtpPFInicio.Value And dtpFFecha.Value <= dtpPFFin.Value Then
        Else
            MsgBox("Fecha no Valida", MsgBoxStyle.Information, "SAIS")
            dtpFFecha.Text = dtpPFFin.Text
        End If
    End Sub

    Private Sub dtpPFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpPFecha.ValueChanged
        If dtpPFecha.Value >= dtpPFInicio.Value And dtpPFecha.Value <= dtpPFFin.Value Then
        Else
            MsgBox("Fecha no Valida", MsgBoxStyle.Information, "SAIS")
            dtpPFecha.Text = dtpPFFin.Text
        End If
    End Sub

    Private Sub dtpAbFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpAbFecha.ValueChanged
        If dtpAbFecha.Value >= dtpPFInicio.Value And dtpAbFecha.Value <= dtpPFFin.Value Then
        Else
            MsgBox("Fecha no Valida", MsgBoxStyle.Information, "SAIS")
            dtpAbFecha.Text = dtpPFFin.Text
        End If
    End Sub

    Private Sub dtpAFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpAFecha.ValueChanged
        If dtpAFecha.Value >= dtpPFInicio.Value And dtpAFecha.Value <= dtpPFFin.Value Then
        Else
            MsgBox("Fecha no Valida", MsgBoxStyle.Information, "SAIS")
            dtpAFecha.Text = dtpPFFin.Text
        End If

    End Sub

    ''' <summary>
    ''' Runs when txtVMonto changes but decides from txtVTMonto. A non-zero txtVTMonto sets txtVAP
    ''' to 0, and a zero one sets it to a twelfth of the earned salary, so 4,500.00 gives 375.00. An
    ''' empty txtVTMonto leaves txtVAP as it is.
    ''' </summary>
    Private Sub txtVMonto_TextChanged(sender As Object, e As EventArgs) Handles txtVMonto.TextChanged
        If txtVTMonto.Text <> Nothing Then
            If txtVTMonto.Text <> 0 Then
                txtVAP.Text = 0
            Else
                txtVAP.Text = Format((CDec(txtsdevengado.Text) / 12), " #,##0.00")
            End If
        End If
    End Sub

    Private Sub txtHNLaboradas_TextChanged(sender As Object, e As EventArgs) Handles txtHNLaboradas.TextChanged
        ' This adds the current value onto the running total already in txtHNALaboradas rather
        ' than replacing it; the value added before (kept in Tag) comes off first, so each
        ' keystroke does not add again.
        txtHNALaboradas.Text = Val(txtHNALaboradas.Text) - Val(txtHNLaboradas.Tag & "") + Val(txtHNLaboradas.Text)
        ' Worked example: the total holds 40 and Tag holds 8; typing 10 gives 40 - 8 + 10 = 42,
        ' and Tag becomes 10 for the next change.
        txtHNLaboradas.Tag = txtHNLaboradas.Text
    End Sub


    'BOTON PARA GUARDAR LOS OTROS INGRESOS EN EL LIST VIEW
    Private Sub btnOI_Click(sender As Object, e As EventArgs) Handles btnOI.Click
        Dim n As New ListViewItem
        If txtOIMonto.Text <> Nothing And dtpOIFecha.Text <> Nothing Then
            ' The item text shows the date and Tag keeps the DateTime value. Subitems follow in
            ' the order of the columns: amount, income text, payroll code, then employee code.
            n = ListViewOI.Items.Add(dtpOIFecha.Value)
            n.Tag = dtpOIFecha.Value
            ' Calculos_OIngresos reads the amount back from subitem 1 with CDec, so this subitem
            ' order and that index must stay together.
            n.SubItems.Add(txtOIMonto.Text)
            n.SubItems.Add(txtOI.Text)
            n.SubItems.Add(txtcodnomina.Text)
            n.SubItems.Add(txtcodempleado.Text)
            ' The sum is redone after each add: with 100.00 and 250.50 in the list, txtOtros
            ' becomes 350.50.
            Calculos_OIngresos()  'CALCULOS PARA LOS OTROS INGRESOS
        Else
            MsgBox("Favor detallar Monto", MsgBoxStyle.Information, "SAIS")
        End If
    End Sub

    'CALCULOS
    Private Sub txtsubsidioT_TextChanged(sender As Object, e As EventArgs) Handles txtsubsidioT.TextChanged
        ' Not while InitializeComponent sets the first texts: the fields it sets later are still empty.
        If Not IsHandleCreated Then Exit Sub
        ' ListViewE_SelectedIndexChanged sets txtsubsidioT, which runs this recalculation for the
        ' newly chosen employee before ListViewE_Click runs it again.
        If txtsdevengado.Text = "" Then txtsdevengado.Text = 0
        If txtdlaborado.Text = "" Then txtdlaborado.Text = 0
        If txtsalariob.Text = "" Then txtsalariob.Text = 0
        If txtcomision.Text = "" Then txtcomision.Text = 0
        If txtsubsidio.Text = "" Then txtsubsidio.Text = 0
        If txtOtros.Text = "" Then txtOtros.Text = 0
        If txtGPP.Text = "" Then txtGPP.Text = 0
        txtsdevengado.Text = Format((((CDec(txtsalariob.Text) / 30) * CDec(txtdlaborado.Text))), " #,##0.00")
        VTDevengado = CDec(txtsdevengado.Text) + CDec(txtcomision.Text) + CDec(txtsubsidio.Text) + CDec(txtsubsidioT.Text) + CDec(txtGPP.Text) + CDec(txtOtros.Text) + CDec(txtHETMonto.Text) + CDec(txtVTMonto.Text) + CDec(txtFTMonto.Text)
        txtTDevengado.Text = Format((VTDevengado), " #,##0.00")
    End Sub


#End Region

#Region " CALCULAR DEVENGADO "

    'CALCULOS
    Private Sub txtINSS_TextChanged(sender As Object, e As EventArgs) Handles txtINSS.TextChanged
        ' Not while InitializeComponent sets the first texts: the fields it sets later are still empty.
        If Not IsHandleCreated Then Exit Sub
        ' Unlike the other recalculations, this one keeps txtsdevengado as shown and only adds up
        ' the total again. Calculos_OIngresos also calls it directly.
        If txtsdevengado.Text = "" Then txtsdevengado.Text = 0
        If txtdlaborado.Text = "" Then txtdlaborado.Text = 0
        If txtsalariob.Text = "" Then txtsalariob.Text = 0
        If txtcomision.Text = "" Then txtcomision.Text = 0
        If txtsubsidio.Text = "" Then txtsubsidio.Text = 0
        If txtOtros.Text = "" Then txtOtros.Text = 0
        If txtGPP.Text = "" Then txtGPP.Text = 0
        VTDevengado = CDec(txtsdevengado.Text) + CDec(txtcomision.Text) + CDec(txtsubsidio.Text) + CDec(txtsubsidioT.Text) + CDec(txtGPP.Text) + CDec(txtOtros.Text) + CDec(txtHETMonto.Text) + CDec(txtVTMonto.Text) + CDec(txtFTMonto.Text)
        txtTDevengado.Text = Format((VTDevengado), " #,##0.00")
        ' Net pay is the total earned less INSS, IR10, the AT and Ab totals and the HETNL amount.
        ' For example, 5,000.00 - 350.00 - 100.00, with the rest at 0, gives 4550.00, which is
        ' left unformatted.
        txtNCobrar.Text = CDec(txtTDevengado.Text) - CDec(txtINSS.Text) - CDec(txtIR10.Text) - CDec(txtATMonto.Text) - CDec(txtAbTMonto.Text) - CDec(txtHETNLMonto.Text)
    End Sub

    Private Sub txt2INSS_TextChanged(sender As Object, e As EventArgs) Handles txt2INSS.TextChanged
        ' Copies txt2INSS into txtINSS, so txtINSS_TextChanged recomputes the total earned and the
        ' net pay.
        txtINSS.Text = txt2INSS.Text
    End Sub

#End Region

#Region " BOTON BORRAR "

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim respuesta As String
        respuesta = MsgBox("Esta seguro de eliminar el registro empleado", MsgBoxStyle.YesNo, "SAIS")
        If respuesta = vbYes Then
            ' The record is deleted before the form closes. Focus returns to FrmListNomina only when
            ' it is not Nothing.
            Eliminar_EDNomina()
            Me.Close()
            If FrmListNomina IsNot Nothing Then
                FrmListNomina.Focus()
            End If
        End If
    End Sub

#End Region

#Region " FUNCION PARA BORRAR EL EMPLEADO DEL LISTVIEW "

    ''' <summary>
    ''' Deletes the Nomina row whose CodNomina and CodEmpleado match the trimmed boxes, passed as
    ''' parameters. A failure while opening or running the query shows its message and returns
    ''' normally, so btnEliminar still closes the form. Finally closes the connection that cmd
    ''' holds, which is cnx once the command is rebuilt.
    ''' </summary>
    Sub Eliminar_EDNomina()
        Dim cmd As New SqlClient.SqlCommand(cn)
        Dim cnx As New SqlClient.SqlConnection(cn)
        Dim row_aff As Integer = Nothing
        Try
            cmd = New SqlClient.SqlCommand("delete Nomina Where CodNomina=@CodNomina and CodEmpleado=@CodEmpleado ", cnx)
            cmd.Parameters.AddWithValue("@CodNomina", Trim(txtcodnomina.Text))
            cmd.Parameters.AddWithValue("@CodEmpleado", Trim(txtcodempleado.Text))
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

#End Region

#Region " VALIDAR DTP'S "

    Private Sub dtpOIFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpOIFecha.ValueChanged
        If dtpOIFecha.Value >= dtpPFInicio.Value And dtpOIFecha.Value <= dtpPFFin.Value Then
        Else
            MsgBox("Fecha no Valida", MsgBoxStyle.Information, "SAIS")
            dtpOIFecha.Text = dtpPFFin.Text
        End If

    End Sub

#End Region

    Private Sub txtHNALaboradas2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHNALaboradas2.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub txtVTMonto_TextChanged(sender As Object, e As EventArgs) Handles txtVTMonto.TextChanged
        If txtVTMonto.Text <> Nothing Then
            txtVAP.Text = 0
        End If
    End Sub

#Region " BORRAR DT EN EL LIST VIEW ITEMS 4 "

    Private Sub ListViewOI_DoubleClick(sender As Object, e As EventArgs) Handles ListViewOI.DoubleClick

        If ListViewOI.SelectedItems.Count > 0 Then
            Dim respuesta As String
            respuesta = MsgBox("Desea Eliminar Entrada", MsgBoxStyle.YesNo)
            If respuesta = vbYes Then
                ' Removes from the last selected index down to 0. Each Remove shrinks
                ' SelectedItems, so a forward loop would skip entries.
                For Lista1 As Integer = ListViewOI.SelectedItems.Count - 1 To 0 Step -1
                    ListViewOI.SelectedItems(Lista1).Remove()
                Next
            Else
                Exit Sub
            End If
            ' Reached only after a Yes, so txtOtros and the totals drop the removed amounts.
            Calculos_OIngresos()  'CALCULOS PARA LOS OTROS INGRESOS
        End If
    End Sub

    Private Sub txtHEDevengado2_TextChanged(sender As Object, e As EventArgs) Handles txtHEDevengado2.TextChanged
        ' Copies txtHEDevengado2 into txtHEDevengado.
        txtHEDevengado.Text = txtHEDevengado2.Text
    End Sub

#End Region

    Private Sub ListViewE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewE.SelectedIndexChanged
        ' The chosen employee's code and pay, which Cargar keeps after the name; ListViewE_Click
        ' then computes with them.
        If ListViewE.SelectedItems.Count = 0 Then Exit Sub
        ' Columns as Cargar adds them: the item text is the employee code, and SubItems 1 to 5
        ' hold the name, SalarioB, Comision, Subsidio and SubsidioT.
        With ListViewE.SelectedItems(0)
            txtcodempleado.Text = .Text
            txtsalariob.Text = .SubItems(2).Text
            txtcomision.Text = .SubItems(3).Text
            txtsubsidio.Text = .SubItems(4).Text
            txtsubsidioT.Text = .SubItems(5).Text
        End With
    End Sub

    ''' <summary>
    ''' Loads the payroll of the period FrmListNomina put in dtpPFInicio and dtpPFFin: its code, and
    ''' its employees into ListViewE (code, name, then their pay: basic salary, commission, food and
    ''' transport bonus).
    ''' </summary>
    Public Sub Cargar()
        ' Matches only rows with Estado 0 whose FechaInicio and FechaFin equal the pickers' dates.
        ' Date drops the time, so a picker's clock time does not stop a match. Rows come ordered
        ' by CodEmpleado.
        Dim da As New SqlClient.SqlDataAdapter("select Nomina.CodNomina, Nomina.CodEmpleado, Nombres + ' ' + Apellidos as Empleado, Nomina.SalarioB, Nomina.Comision, Nomina.Subsidio, Nomina.SubsidioT from Nomina inner join NMEmpleados on Nomina.CodEmpleado = NMEmpleados.CodEmpleado where Nomina.Estado = 0 and Nomina.FechaInicio = @FechaInicio and Nomina.FechaFin = @FechaFin order by Nomina.CodEmpleado", cn)
        da.SelectCommand.Parameters.AddWithValue("@FechaInicio", dtpPFInicio.Value.Date)
        da.SelectCommand.Parameters.AddWithValue("@FechaFin", dtpPFFin.Value.Date)
        Dim dt As New DataTable
        da.Fill(dt)
        ' The list is cleared first so a reload does not duplicate rows. txtcodnomina is
        ' overwritten for each row, so it ends with the last row's code, and it stays unchanged
        ' when no row matches.
        ListViewE.Items.Clear()
        For Each fila As DataRow In dt.Rows
            txtcodnomina.Text = fila("CodNomina")
            ListViewE.Items.Add(fila("CodEmpleado").ToString).SubItems.AddRange({fila("Empleado").ToString, fila("SalarioB").ToString, fila("Comision").ToString, fila("Subsidio").ToString, fila("SubsidioT").ToString})
        Next
    End Sub

    ''' <summary>
    ''' Other incomes: the sum of ListViewOI's amounts into txtOtros, then the total earned and the
    ''' net pay again (txtINSS_TextChanged computes both).
    ''' </summary>
    Private Sub Calculos_OIngresos()
        ' Reset before summing so that removed rows drop out of the total.
        VOITMonto = 0
        For Each item As ListViewItem In ListViewOI.Items
            VOITMonto += CDec(item.SubItems(1).Text)
        Next
        txtOtros.Text = Format(VOITMonto, " #,##0.00")
        ' Called directly so the new txtOtros flows into txtTDevengado and txtNCobrar.
        txtINSS_TextChanged(txtOtros, EventArgs.Empty)
    End Sub


    Private Sub txtHETNLMonto_TextChanged(sender As Object, e As EventArgs) Handles txtHETNLMonto.TextChanged
        ' Not while InitializeComponent sets the first texts: the fields it sets later are still empty.
        If Not IsHandleCreated Then Exit Sub
        ' Setting an empty box to 0 raises this handler once more before the subtraction below.
        If txtHETNLMonto.Text = "" Then
            txtHETNLMonto.Text = 0
        End If
        ' Only the net pay is recomputed here, from the total earned already shown in
        ' txtTDevengado.
        txtNCobrar.Text = CDec(txtTDevengado.Text) - CDec(txtINSS.Text) - CDec(txtIR10.Text) - CDec(txtATMonto.Text) - CDec(txtAbTMonto.Text) - CDec(txtHETNLMonto.Text)
    End Sub

#Region "CALCULAR Lo Que se le Debe"

    Private Sub txtAbC_TextChanged(sender As Object, e As EventArgs) Handles txtAbC.TextChanged

    End Sub

#End Region

    Private Sub txtHNALaboradas2_TextChanged(sender As Object, e As EventArgs) Handles txtHNALaboradas2.TextChanged

    End Sub
End Class
