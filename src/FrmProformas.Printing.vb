' Handles printing, line entry and numbering on the proforma and service-remission form, using
' module-level state shared with the rest of the form and with FrmrProforma (VSiExistePR,
' VSiexisteR, ISCERRAR, VLTFuente, Item, ItemServicio, VAsignarSubtotal). The print path checks
' the client and total, settles the record number, saves through Guardar_Facturas, and fills a
' DataSet from VTIFactura by number, serie and CTipo. It then builds a Crystal report and hands it
' to FrmrProforma, which is shown once this form closes. Line entry adds ListView rows priced by
' tier, with optional USD conversion and 15% tax columns. Grid edits renumber the row's
' consecutive and call GuardarCProduccion.
Imports System.Data.SqlClient
Imports WindowsApplication1.funciones
Imports WindowsApplication1.conexion
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmProformas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saving must succeed before the query runs, because the report reads rows from VTIFactura.
    ''' Every early exit before Guardar_Facturas leaves nothing saved.
    ''' </summary>
    Private Sub btimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btimprimir.Click

        Dim VLCCTipo As String = ""
        If cbcliente.Text <> "" Then

            ' Needs at least one grid row and a total that does not compare equal to 0; otherwise
            ' only the "Ventas No Registradas" message appears.
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                If CnxSql.State = ConnectionState.Open Then
                    CnxSql.Close()
                End If


                ' When VSiExistePR has a value, the typed txtfactura number is used (CInt throws
                ' on non-numeric text). Otherwise Factura_SIExiste runs first and VSiexisteR
                ' supplies the number.
                If VSiExistePR <> "" Then

                    If cbTipoRegistro.Text = "Remisiones Servicios" Then
                        ' Registro is joined into the SQL text, while Serie goes in as a parameter
                        ' added at the Fill step. A cbTipoRegistro text other than the two handled
                        ' leaves VLCCTipo empty.
                        VLCCTipo = "Select * from VTIFactura where Registro ='" & CInt(txtfactura.Text) & "'and Serie =@Serie and CTipo='Remision' "

                    ElseIf cbTipoRegistro.Text = "Proformas" Then
                        VLCCTipo = "Select * from VTIFactura where Registro ='" & CInt(txtfactura.Text) & "'and Serie =@Serie and CTipo='Facturacion' "

                    End If

                ElseIf VSiExistePR = "" Then
                    Factura_SIExiste()
                    Dim Respuesta As String = ""


                    If cbTipoRegistro.Text = "Remisiones Servicios" Then
                        VLCCTipo = "Select * from VTIFactura where Registro ='" & VSiexisteR & "'and Serie =@Serie and CTipo='Remision' "

                    ElseIf cbTipoRegistro.Text = "Proformas" Then
                        VLCCTipo = "Select * from VTIFactura where Registro ='" & VSiexisteR & "'and Serie =@Serie and CTipo='Facturacion' "

                    End If


                    ' Example: txtfactura holds 15 and VSiexisteR is 17, so the user is offered
                    ' 17. Cancel leaves before anything is saved, and OK (result 1) carries on
                    ' with 17.
                    If VSiexisteR > Val(txtfactura.Text) Then
                        Respuesta = (MsgBox("El consecutivo ya existe,desea asignar N°: " & VSiexisteR, MsgBoxStyle.OkCancel))
                        If Respuesta = 1 Then 'Aceptar


                        Else
                            Exit Sub
                        End If


                    End If
                End If


                ' This is the same ISCERRAR value that btsalir uses to keep the document pending.
                ISCERRAR = 1
                dgvFacturacion.Focus()
                ' The flag is reset first, so only a Guardar_Facturas call that sets it True lets
                ' printing continue.
                FacturaGuardada = False
                Guardar_Facturas()
                If Not FacturaGuardada Then Exit Sub


                ' The adapter uses Cnx. Fill opens and closes that connection itself when it is
                ' closed, and the rows land in a table named VTIFactura, as the report expects.
                Dim RDatos As New SqlDataAdapter(VLCCTipo, Cnx)
                RDatos.SelectCommand.Parameters.AddWithValue("@Serie", Trim(cbserie.Text))
                Dim DR As New DataSet
                RDatos.Fill(DR, "VTIFactura")

                Dim CRVentas As New ReportDocument

                ' Remisions get CRRemisionS with its "titulo" text replaced. Every other type gets
                ' CRProformasS.
                If cbTipoRegistro.Text = "Remisiones Servicios" Then
                    CRVentas = New CRRemisionS
                    With CRVentas

                        Dim vl_text As TextObject = .ReportDefinition.ReportObjects("titulo")
                        vl_text.Text = "REMISION X SERVICIOS"

                        vl_text.Font.Size.ToString(500)
                    End With
                Else
                    CRVentas = New CRProformasS

                End If


                ' The summed pixel height of all grid rows drives the font size passed to
                ' FrmrProforma.
                Dim VLContadorFoot As String = CStr(dgvFacturacion.Rows.Count)
                VLContarAlto = 0
                For I As Integer = 0 To VLContadorFoot - 1
                    row = dgvFacturacion.Rows(I)

                    VLContarAlto = VLContarAlto + row.Height


                Next


                ' Example: 20 rows of 30 px give 600, which falls in the second band, so the size
                ' is 11. A height of 1505 or more matches no band, and VLTFuente keeps whatever
                ' value it already held.
                If VLContarAlto < 580 Then
                    VLTFuente = 12

                ElseIf VLContarAlto < 640 Then
                    VLTFuente = 11
                ElseIf VLContarAlto < 775 Then
                    VLTFuente = 10
                ElseIf VLContarAlto < 915 Then
                    VLTFuente = 9
                ElseIf VLContarAlto < 1150 Then
                    VLTFuente = 8
                ElseIf VLContarAlto < 1505 Then
                    VLTFuente = 7
                End If

                ' txttotal is formatted, trimmed and converted back to Decimal, so the current
                ' culture's separators decide how it parses. For example, "1,250.50" becomes
                ' 1250.50 before monto_letras.Letras turns it into words after "SON:".
                Dim vl_text1 As TextObject = CRVentas.ReportDefinition.ReportObjects("txtMontoL")
                Dim VLMCobrarl As Decimal = Trim(Format(CDec(txttotal.Text), " #,##0.00"))
                vl_text1.Text = "SON:" + monto_letras.Letras(VLMCobrarl)

                ' Oculta NombreS1
                Dim section As CrystalDecisions.CrystalReports.Engine.Section
                Dim textField As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim fieldFormat As CrystalDecisions.CrystalReports.Engine.FieldFormat

                ' Only proformas hide the NombreS1 field in Section3, and only when that object is
                ' a FieldObject.
                If cbTipoRegistro.Text = "Proformas" Then 'Elimina Servicio de la Pro
                    section = CRVentas.ReportDefinition.Sections("Section3")
                    If section.ReportObjects("NombreS1").Kind = ReportObjectKind.FieldObject Then
                        textField = DirectCast(section.ReportObjects("NombreS1"), FieldObject)
                        fieldFormat = textField.FieldFormat
                        textField.ObjectFormat.EnableSuppress = True
                    End If
                End If
                ' Termina de ocultar
                CRVentas.SetDataSource(DR)
                ' The number shown on FrmrProforma is the same one the query used: the typed
                ' number or VSiexisteR.
                If VSiExistePR <> "" Then
                    FrmrProforma.txtNProforma.Text = txtfactura.Text
                Else
                    FrmrProforma.txtNProforma.Text = VSiexisteR
                End If

                ' A nonzero VFrmEstadoVT locks the number field on the report form.
                If VFrmEstadoVT <> 0 Then
                    FrmrProforma.txtNProforma.Enabled = False
                End If

                ' Read before Close: Mono empties the text of a closed form's combo boxes.
                conexion.VImprSerie = Trim(cbserie.Text)
                If Me IsNot Nothing Then
                    Close()
                End If
                ' FocusTxtFactura is reset here just as btsalir resets it.
                conexion.FocusTxtFactura = 0
                Close()
                ' FrmrProforma is reached through its default instance, so the report, the font
                ' size and the Epson choice are all set on it before Show.
                Mostrar_Reporte(FrmrProforma.CRV1, CRVentas)
                FrmrProforma.txtTDescrip.Text = VLTFuente
                ' Epson is selected before Imprimir_FuenteAC, which applies the size placed in
                ' txtTDescrip.
                FrmrProforma.rbEpson.Checked = True
                FrmrProforma.Imprimir_FuenteAC()
                FrmrProforma.Show()
                FrmrProforma.Focus()

            Else
                MsgBox("Ventas No Registradas", MsgBoxStyle.Information, "SAIS")
            End If

        Else
            MsgBox("Favor detalle Cliente", MsgBoxStyle.Information, "SAIS")
        End If

    End Sub

    ''' <summary>
    ''' Leaving without a saved reference (VSiExistePR empty) deletes this number's production-cost
    ''' rows and sets ISCERRAR to 0. Otherwise the rows stay and ISCERRAR is 1. Control then returns
    ''' to FrmVentas.
    ''' </summary>
    Private Sub btsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btsalir.Click
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        If VSiExistePR = "" Then
            Eliminar_CProduccion()
            ISCERRAR = 0 'Eliminar Encabezado de Produccion
        Else
            ISCERRAR = 1 'mantiene Pendiente la Factura
        End If

        conexion.FocusTxtFactura = 0
        Close()
        FrmVentas.Show()
        FrmVentas.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the VTCProduccion rows of this NoFactura unless a document of any serie is saved
    ''' under it (costs are keyed by number alone). Errors are shown in a message and not passed
    ''' on. The command's own connection is closed in Finally.
    ''' </summary>
    Sub Eliminar_CProduccion()
        Dim COM As New SqlCommand(cn)
        Dim CON As New SqlConnection(cn)

        Try
            COM = New SqlCommand("delete from VTCProduccion WHERE NoFactura=@NoFactura and NoFactura not in (select NoFactura from VTFactura)", CON)
            COM.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            COM.Connection.Open()
            COM.ExecuteNonQuery()
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If

        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            COM.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the detail lines of this number within the trimmed serie. Unlike
    ''' Eliminar_CProduccion, this delete is scoped by serie and has no guard against saved
    ''' documents. Errors are shown in a message, and the command's connection is closed in Finally.
    ''' </summary>
    Sub Eliminar_DFacturacion()
        Dim COM As New SqlCommand(cn)
        Dim CON As New SqlConnection(cn)

        Try
            COM = New SqlCommand("delete from VTDetalleFactura WHERE NoFactura=@NoFactura and serie=@Serie", CON)
            COM.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
            COM.Parameters.AddWithValue("@Serie", Trim(cbserie.Text))
            COM.Connection.Open()
            COM.ExecuteNonQuery()
            If CnxSql.State = ConnectionState.Open Then
                CnxSql.Close()
            End If
        Catch ex As Exception
            MsgBox("query: " & vbCrLf & ex.Message)
        Finally
            COM.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Proformas force serie PR and Facturacion forces NA, while "Remisiones Servicios" keeps the
    ''' current serie. The serie is set before Factura_Autonumerico runs, and then IdFactAuto fills
    ''' txtfactura.
    ''' </summary>
    Private Sub cbTipoRegistro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipoRegistro.SelectedIndexChanged

        If cbTipoRegistro.Text = "Proformas" Then
            cbserie.Text = "PR"
        ElseIf cbTipoRegistro.Text = "Facturacion" Then
            cbserie.Text = "NA"
        End If
        Factura_Autonumerico()
        txtfactura.Text = IdFactAuto
    End Sub

    Private Sub cbproducto_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbproducto.GotFocus
        ' The list reloads on every focus. "CodProducto + 0" makes SQL Server sort the code as a
        ' number when it is stored as text, so 2 comes before 10.
        cargar_combobox(cbproducto, "select * from CBServicios Order by CodProducto + 0 asc", "Nombre", "Codproducto")
    End Sub

    ''' <summary>
    ''' Builds one ListView row in a fixed column order: code, name, quantity, unit price, subtotal,
    ''' product column 5, taxed IVA, type-2 tax, exonerated tax, and status 0. Calculos runs only
    ''' after the row is complete.
    ''' </summary>
    Private Sub btnagregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagregar.Click
        Dim itemX As New ListViewItem
        Dim subt As Decimal
        Dim iva As New Decimal

        ' SelectedItem is a row of the bound product list. Column 0 is the code, 5 is the tax type
        ' and 6 is the currency text, compared here with its inner spaces.
        If Not cbproducto.SelectedItem Is Nothing Then
            If txtTC.Text <> "" Then

            ElseIf Trim(cbproducto.SelectedItem(6)) = "USD    $" And txtTC.Visible = True Then
                MsgBox("Favor digitar Tasa de Cambio", MsgBoxStyle.Information, "SAIS")
                txtTC.Focus()
                Exit Sub
            End If

            ' Focusing a price box checks the matching radio button, so tier selection normally
            ' follows the last price box entered.
            If RadioButton1.Checked = True Or RadioButton2.Checked = True Or RadioButton3.Checked = True Then
                If (cbproducto.Text <> "") And (txtcantidad.Text <> "") Then

                    itemX = ListViewDfactura.Items.Add(cbproducto.SelectedItem(0))
                    itemX.Tag = cbproducto.SelectedItem(0)
                    itemX.SubItems.Add(cbproducto.Text)
                    itemX.SubItems.Add(txtcantidad.Text)

                    If RadioButton1.Checked = True Then

                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then

                            ' USD prices are converted at txtTC. Example: price 10, rate 36.5 and
                            ' quantity 3 give a unit price of 365.00 and a subtotal of 1,095.00.
                            ' The formatted strings are parsed back into Decimal.
                            Dim iP1ME As Decimal = Format(CDec(txtprecio1.Text) * CDec(txtTC.Text), " #,##0.00")


                            itemX.SubItems.Add(iP1ME)
                            subt = Format(CDec(txtcantidad.Text) * CDec(txtprecio1.Text) * CDec(txtTC.Text), "#,##0.00")

                        Else
                            itemX.SubItems.Add(txtprecio1.Text)
                            subt = Format(CDec(txtcantidad.Text) * CDec(txtprecio1.Text), "#,##0.00")
                        End If

                    ElseIf RadioButton2.Checked = True Then
                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim iP2ME As Decimal = Format(CDec(txtprecio2.Text) * CDec(txtTC.Text), " #,##0.00")


                            itemX.SubItems.Add(iP2ME)
                            subt = Format(CDec(txtcantidad.Text) * CDec(txtprecio2.Text) * CDec(txtTC.Text), "#,##0.00")

                        Else
                            itemX.SubItems.Add(txtprecio2.Text)
                            subt = Format(CDec(txtcantidad.Text) * CDec(txtprecio2.Text), "#,##0.00")
                        End If

                    ElseIf RadioButton3.Checked = True Then
                        If Trim(cbproducto.SelectedItem(6)) = "USD    $" Then
                            Dim iP3ME As Decimal = Format(CDec(txtprecio3.Text) * CDec(txtTC.Text), " #,##0.00")


                            itemX.SubItems.Add(iP3ME)
                            subt = Format(CDec(txtcantidad.Text) * CDec(txtprecio3.Text) * CDec(txtTC.Text), "#,##0.00")

                        Else
                            itemX.SubItems.Add(txtprecio3.Text)
                            subt = Format(CDec(txtcantidad.Text) * CDec(txtprecio3.Text), "#,##0.00")
                        End If
                    End If

                    itemX.SubItems.Add(subt)
                    itemX.SubItems.Add(cbproducto.SelectedItem(5))

                    ' Each 15% column is computed from the subtotal, so a subtotal of 100 puts 15
                    ' in that column. The IVA column is filled only for "Grabado" with tax type 0.
                    If cbimpuesto.Text = "Grabado" And cbproducto.SelectedItem(5) = 0 Then
                        itemX.SubItems.Add(CDbl(subt) * 0.15)
                        iva = CDbl(subt) * 0.15
                    Else
                        itemX.SubItems.Add(0)

                    End If

                    ' Tax type 2 fills its own column whatever cbimpuesto says.
                    If cbproducto.SelectedItem(5) = 2 Then
                        itemX.SubItems.Add(CDbl(subt) * 0.15)

                    Else
                        itemX.SubItems.Add(0)

                    End If

                    If cbimpuesto.Text = "Exonerado" Then
                        itemX.SubItems.Add(CDbl(subt) * 0.15)
                    Else
                        itemX.SubItems.Add(0)
                    End If

                    itemX.SubItems.Add(0) 'Agrega estado 0 para anular

                    cbproducto.Text = ""
                    txtcantidad.Text = ""
                    txtprecio1.Text = ""
                    txtprecio2.Text = ""
                    txtprecio3.Text = ""
                    Calculos()
                    cbproducto.Focus()
                Else
                    MsgBox("Faltan Campos Requeridos")
                    txtcantidad.Focus()

                End If
            Else
                MsgBox("Favor seleccionar un tipo de Precio", MsgBoxStyle.Information, "SAIS")
            End If

        Else
            MsgBox("El Servicio a Agregar no Existe", MsgBoxStyle.Information, "SAIS")
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected product's code into txtcodC.
    ''' </summary>
    Private Sub cbproducto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbproducto.SelectedIndexChanged
        txtcodC.Text = cbproducto.SelectedItem(0)
    End Sub

    Private Sub cbcliente_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbcliente.GotFocus
        If cbTipoRegistro.Text = "Proformas" Then
            ' Clients are limited to Estado 0 and to the Tipo that matches the document type. The
            ' CASE keeps the name when Apellidos is null. Any other document type leaves the list
            ' as it was.
            cargar_combobox(cbcliente, "select (Nombres + ' '  + case when Apellidos is null then '' else Apellidos end) as Cliente,CodCliente,CodCuenta,NRuc from CCClientes where Estado=0 and Tipo='Facturacion'", "Cliente", "CodCliente")
        ElseIf cbTipoRegistro.Text = "Remisiones Servicios" Then
            cargar_combobox(cbcliente, "select (Nombres + ' '  + case when Apellidos is null then '' else Apellidos end) as Cliente,CodCliente,CodCuenta,NRuc from CCClientes where Estado=0 and Tipo='Remision'", "Cliente", "CodCliente")

        End If

        cbcliente.SelectAll()
    End Sub

    Private Sub cbcliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbcliente.SelectedIndexChanged
        If cbcliente.Text <> "" Then
            ' Column 1 is CodCliente and column 3 is NRuc in the list loaded on focus.
            txtcliente.Text = Trim(cbcliente.SelectedItem(1))
            txtRuc.Text = Trim(cbcliente.SelectedItem(3))
        End If
    End Sub

    Private Sub cbcliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbcliente.TextChanged
        ' The product group opens only when both the vendor and the client have text, but only
        ' client changes re-check this.
        If cbvendedor.Text <> "" And cbcliente.Text <> "" Then
            gbProducto.Enabled = True
        Else
            gbProducto.Enabled = False
        End If

    End Sub

    Private Sub cbimpuesto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbimpuesto.SelectedIndexChanged
        If txtstotal.Text <> "" Then

            ' Example: subtotal 1,000 under NGrabado gives IVA 0, 150.00 in txtivang and a total
            ' of 1,000.00. Any other choice gives IVA 150.00 and a total of 1,150.00. Nothing
            ' changes while txtstotal is empty.
            If cbimpuesto.Text = "NGrabado" Then
                txtiva.Text = 0
                txtivang.Text = Format(CDbl(CDec(txtstotal.Text)) * 0.15, "#,##0.00")
                txttotal.Text = Format(CDec(txtstotal.Text), "#,##0.00")
            Else
                txtivang.Text = 0
                txtiva.Text = Format(CDbl(CDec(txtstotal.Text)) * 0.15, "#,##0.00")
                txttotal.Text = Format(CDec(txtstotal.Text) + CDec(txtiva.Text), "#,##0.00")
            End If

        End If
    End Sub

    Private Sub btnNServicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNServicio.Click
        FrmNServicio.Show()
    End Sub

    Private Sub txtprecio1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio1.GotFocus
        RadioButton1.Checked = True
    End Sub

    Private Sub txtprecio2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio2.GotFocus
        RadioButton2.Checked = True
    End Sub

    Private Sub txtprecio3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio3.GotFocus
        RadioButton3.Checked = True
    End Sub

    Private Sub dgvFacturacion_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellClick
        ' Remembers the clicked row for other handlers that read ItemServicio.
        ItemServicio = e.RowIndex
    End Sub

    Private Sub dgvFacturacion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellContentClick

    End Sub

    Private Sub dgvFacturacion_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturacion.CellValueChanged
        ' Mono raises CellValueChanged again for the same item number written below (.NET does not).
        If e.ColumnIndex = 5 Then Exit Sub


        ' Both Item and ItemServicio hold the edited row, and the rest of the handler and
        ' GuardarCProduccion work from them.
        Item = e.RowIndex
        ItemServicio = e.RowIndex

        Dim Listcolum As Integer = 4
        ' A nonzero VAsignarSubtotal skips renumbering for exactly one event and then clears
        ' itself.
        If VAsignarSubtotal = 0 Then

            ' Renumbering happens only when the edited row has values in both columns 6 and 4.
            If Not (dgvFacturacion.Rows(Item).Cells(6).Value Is DBNull.Value) Then
                If Not (dgvFacturacion.Rows(Item).Cells(4).Value Is DBNull.Value) Then
                    Dim RegisSR As String = ""
                    Dim VCconSubT As Integer = 0
                    Dim VC As Integer = 0 'Contador

                    ' Counts the rows from the first through the edited one that have a value in
                    ' column 4, which gives the row's position among filled rows.
                    For Each fila As DataGridViewRow In dgvFacturacion.Rows
                        VC += 1
                        If VC < Item + 1 Or VC = Item + 1 Then
                            If fila.Cells(Listcolum).Value Is DBNull.Value Then
                                VCconSubT = VCconSubT + 0
                            Else
                                VCconSubT = VCconSubT + 1
                            End If
                        End If

                    Next

                    ' The count is zero-padded. Example: 3 becomes "003" and 12 becomes "012",
                    ' while 100 or more becomes four characters, such as "0100".
                    ' GuardarCProduccion runs after the value is written.
                    If VCconSubT > 9 Then
                        RegisSR = "0" & VCconSubT

                        dgvFacturacion.Rows(Item).Cells(5).Value = RegisSR
                        GuardarCProduccion()
                    Else
                        RegisSR = "00" & VCconSubT

                        dgvFacturacion.Rows(Item).Cells(5).Value = RegisSR
                        GuardarCProduccion()
                    End If


                    If Not (dgvFacturacion.Rows(0).Cells(6).Value Is DBNull.Value) Then

                    End If


                Else

                End If
            Else

            End If

        Else

            ' Clears the one-shot skip so the next edit is renumbered again.
            VAsignarSubtotal = 0
        End If

    End Sub

End Class
