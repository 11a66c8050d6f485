' Loads proforma records into the form, recalculates their cost-based totals, and copies a loaded
' proforma into an invoice. Typing a number in txtfactura loads that proforma's detail lines,
' header fields and cost rows. Margin edits and cost-grid edits save the cost rows through
' SqlDataAdapter2 before totals are recalculated, and the subtotal is the total cost raised by the
' margin percentage. Callers set the integer flags VCapMargen and VIsEditarPS before changing the
' margin text to skip parts of that recalculation for one change. A loaded proforma can be copied
' into serie NA under a number the user enters, after which the form closes and FrmVentas is
' shown.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class FrmProformasSC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With VCapMargen = 1 everything except the final reset is skipped; VIsEditarPS = 1 skips only
    ''' asignar_Subtotal. Both flags are cleared at the end, so each applies to a single text
    ''' change.
    ''' </summary>
    Private Sub txtMGan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGan.TextChanged
        ' An emptied margin is set to 0 in the Else branch, which raises this handler again; while
        ' VCapMargen is still 1 that nested call only resets the flags, so clearing the box with
        ' VCapMargen = 1 (as txtfactura_TextChanged does) ends with 0 shown and nothing
        ' recalculated.
        If txtMGan.Text <> "" Then
            If VCapMargen = 0 Then
                If Not bs2.DataSource Is Nothing Then
                    ' Pending cost-row edits are written to the database on every counted margin
                    ' change, before any total is derived.
                    SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                End If
                If txtMGan.Text <> "" And txtTotalCostos.Text <> "" Then
                    ' Example: cost 200 and margin 15 give 200 + 200 × 0.15 = 230. A margin of 0
                    ' or less leaves the subtotal as it was.
                    If Val(txtMGan.Text) > 0 Then
                        txtSubTotal.Text = CDbl(txtTotalCostos.Text) + (CDbl(txtTotalCostos.Text) * (CDbl(txtMGan.Text) / 100))
                    End If
                Else
                    If txtTotalCostos.Text <> "" Then
                        txtSubTotal.Text = 0
                    Else
                        txtSubTotal.Text = txtTotalCostos.Text
                    End If
                End If
                If VIsEditarPS = 0 Then
                    asignar_Subtotal()
                Else
                End If
                ' Act_MargenCProduccion runs when the change did not come from a grid click, or
                ' when VIsActualizarMG forces it; both flags are then cleared.
                If VIsClicGrid = 0 Then
                    Act_MargenCProduccion()
                End If
                If VIsActualizarMG = 1 Then
                    Act_MargenCProduccion()
                End If
                VIsClicGrid = 0
                VIsActualizarMG = 0
            End If
        Else txtMGan.Text = 0
        End If
        VCapMargen = 0
        VIsEditarPS = 0
    End Sub
    ''' <summary>
    ''' Item is the row index checked here: only when its cells 4 and 6 hold values are the cost
    ''' rows saved and costs recalculated as the billing grid takes focus.
    ''' </summary>
    Private Sub dgvFacturacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFacturacion.GotFocus
        If dgvFacturacion.Rows(Item).Cells(4).Value Is DBNull.Value = False Then
            If dgvFacturacion.Rows(Item).Cells(6).Value Is DBNull.Value = False Then
                If Not bs2.DataSource Is Nothing Then
                    SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                    Calular_Costos()
                End If
            End If
        End If
    End Sub
    Private Sub dgvCProduccion_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCProduccion.EditingControlShowing
        ' The editing control is assumed to be a TextBox. The handler is removed before being
        ' added because the grid reuses its editing control, and adding alone would attach
        ' validar_KeypressCP again on each edit.
        Dim tb As TextBox = CType(e.Control, TextBox)
        RemoveHandler tb.KeyPress, AddressOf validar_KeypressCP
        AddHandler tb.KeyPress, AddressOf validar_KeypressCP
        ' An empty VCServicio means no main service is chosen: the edit still opens, but nothing
        ' is saved and the user is prompted.
        If VCServicio <> "" Then
            If Not bs2.DataSource Is Nothing Then
                SqlDataAdapter2.Update(CType(bs2.DataSource, DataTable))
                Calular_Costos()
                asignar_Subtotal()
            End If
        Else
            MsgBox("Favor seleccione adecuadamente la descripcion principal", vbInformation, "LANVELIA")
        End If
    End Sub
    ''' <summary>
    ''' Column 3 takes no typed input; column 4 accepts digits, backspace (Chr(8)) and the decimal
    ''' point, and nothing while VCServicio is empty. Other columns are not filtered. Blanking
    ''' e.KeyChar discards the key.
    ''' </summary>
    Private Sub validar_KeypressCP(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim vi As Int32 = dgvCProduccion.CurrentCell.ColumnIndex
        If vi = 3 Then
            e.KeyChar = ""
        ElseIf vi = 4 Then
            If VCServicio = "" Then
                e.KeyChar = ""
                Exit Sub
            End If
            Dim k As Char = e.KeyChar
            If k = "." Then
                Exit Sub
            Else
                If Char.IsNumber(k) = False And k <> Chr(8) Then
                    e.KeyChar = ""
                Else
                End If
            End If
        Else
        End If
    End Sub
    Private Sub txtfactura_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfactura.GotFocus
        ' txtfactura_TextChanged reloads data only while this flag shows the box has focus.
        FocusTxtFactura = 1
    End Sub

    Private Sub txtfactura_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfactura.LostFocus
        FocusTxtFactura = 0
    End Sub

    Private Sub txtfactura_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfactura.TextChanged
        If FocusTxtFactura = 1 Then
            SiExiste_Proforma()
            If txtfactura.Text <> "" Then
                ' Single quotes are doubled so the number and serie stay inside their SQL string
                ' literals; cargar_DataList loads the resulting Consultas text into the detail
                ' grid.
                Consultas = ("Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio,CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado from VTDetalleFactura where NoFactura='" & Replace(txtfactura.Text, "'", "''") & "' and Serie='" & Replace(cbserie.Text, "'", "''") & "'")
                cargar_DataList()
                Cargar_DatosProforma()
                Calular_Subtotal()
            End If
            ' An empty VSiExistePR is treated as no proforma: the cost grid is loaded with rows
            ' whose CodServicio is '0' and the totals and header boxes are cleared. VCapMargen is
            ' set first so emptying txtMGan neither saves nor recalculates.
            If VSiExistePR = "" Then
                ConsultasItem = "select * from VTCProduccion where NoFactura ='" & Replace(txtfactura.Text, "'", "''") & "' and CodServicio ='0'"
                cargar_DataList2()
                txtTotalCostos.Text = ""
                VCapMargen = 1
                txtMGan.Text = ""
                txtSubTotal.Text = ""
                cbcliente.Text = ""
                txtobservacion.Text = ""
                txtcomision.Text = ""
            End If
            ' cbcliente ends with VSiExistePR in both cases, so it is blank when no proforma was
            ' found.
            cbcliente.Text = VSiExistePR
        End If

    End Sub
    Sub Cargar_DatosProforma()
        If CnxSql.State = ConnectionState.Open Then
            CnxSql.Close()
        End If
        Dim Sqlfac As String = ""
        ' Only the "Proformas" type builds a query; with any other type nothing is loaded, as in
        ' FrmFacturacion2.
        If Trim(cbTipoRegistro.Text) = "Proformas" Then
            ' Because of the inner join with NMEmpleados, a proforma whose CodVendedor has no
            ' employee row returns nothing and reaches the Else branch.
            Sqlfac = "select *,Nombres + ' ' + Apellidos as Vendedor from  dbo.VTFactura INNER JOIN dbo.NMEmpleados ON dbo.VTFactura.CodVendedor = dbo.NMEmpleados.CodEmpleado where Serie=@Serie  and NoFactura= @NoFactura"
        End If
        If Sqlfac = "" Then
            Exit Sub
        End If
        ' The same parameterized query is filled twice: the DataSet table named VTFactura feeds
        ' the "VTFactura.Column" bindings, and the plain DataTable supplies the first row to
        ' Cargar_Montos.
        Dim Adp As New SqlDataAdapter(Sqlfac, Cnx)
        Adp.SelectCommand.Parameters.AddWithValue("@Serie", cbserie.Text)
        Adp.SelectCommand.Parameters.AddWithValue("@NoFactura", txtfactura.Text)
        Dim ds As New DataSet
        Dim dt As New DataTable
        Adp.Fill(ds, "VTFactura")
        Adp.Fill(dt)
        If dt.Rows.Count > 0 Then
            ' Existing bindings are cleared first because Windows Forms rejects a second binding
            ' on the same property. With no rows the boxes are only unbound and keep their current
            ' text.
            txtobservacion.DataBindings.Clear()
            txtcomision.DataBindings.Clear()
            dtpvencimiento.DataBindings.Clear()
            cbvendedor.DataBindings.Clear()
            txtcliente.DataBindings.Clear()
            txtDescripcion.DataBindings.Clear()
            txtobservacion.DataBindings.Add("text", ds, "VTFactura.Observaciones")
            txtcomision.DataBindings.Add("text", ds, "VTFactura.Comision")
            ' Value, not text: Mono's DateTimePicker takes a Text only in its own display format.
            dtpvencimiento.DataBindings.Add("Value", ds, "VTFactura.FechaVencimiento")
            cbvendedor.DataBindings.Add("text", ds, "VTFactura.Vendedor")
            txtcliente.DataBindings.Add("text", ds, "VTFactura.CodCliente")
            txtDescripcion.DataBindings.Add("text", ds, "VTFactura.Descripcion")
            Cargar_Montos(dt.Rows(0), cbfpago, cbimpuesto, txtTC, txtDescuento)
        Else
            txtobservacion.DataBindings.Clear()
            txtcomision.DataBindings.Clear()
            dtpvencimiento.DataBindings.Clear()
            cbvendedor.DataBindings.Clear()
            txtcliente.DataBindings.Clear()
            txtDescripcion.DataBindings.Clear()
        End If
    End Sub
    Private Sub txtTotalCostos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalCostos.TextChanged

    End Sub
    Private Sub btnCFact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCFact.Click
        If cbcliente.Text <> "" Then
            ' A client, at least one detail row and a nonzero total are required.
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                Dim varfact As String = CStr(0)
                varfact = InputBox("Digite el Numero de Factura a Convertir", "Nuevo Registro")
                ' An empty reply, which includes Cancel on the InputBox, ends without changes.
                If varfact <> "" Then
                    ' Copies the header of the proforma in serie PR into serie NA under the
                    ' entered number; only the number is quote-doubled, and every other value is
                    ' copied by the SELECT.
                    VAFactura = ("INSERT INTO VTFactura (Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion) SELECT 'NA','" & Replace(varfact, "'", "''") & "',FechaFactura,FechaVencimiento,CodVendedor,CodCliente,IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion FROM VTFactura WHERE NoFactura='" & Replace(txtfactura.Text, "'", "''") & "'and Serie='" & "PR" & "'")
                    Trasladar_AFactura(VAFactura)
                    ' The flag is reset here because Exit Sub skips the reset at the end.
                    If VLIsExiste = 1 Then
                        VLIsExiste = 0
                        Exit Sub
                    Else
                    End If
                    ' The detail lines are copied by a separate command, so if this one fails the
                    ' header inserted above stays in place.
                    VAFactura = ("INSERT INTO VTDetalleFactura (Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) SELECT 'NA','" & Replace(varfact, "'", "''") & "',CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal FROM VTDetalleFactura WHERE NoFactura='" & Replace(txtfactura.Text, "'", "''") & "'and Serie='" & "PR" & "'")
                    Trasladar_AFactura(VAFactura)
                    If VLIsExiste = 1 Then
                        VLIsExiste = 0
                        Exit Sub
                    End If
                    MsgBox("Proforma Actualizada a Factura", vbInformation, "LANVELIA")
                Else
                    Exit Sub
                End If
                ' Reached only after both inserts succeed.
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()
            Else
                MsgBox("No se ha cargado ninguna proforma", vbInformation, "LANVELIA")
            End If
        Else
            MsgBox("No se ha cargado ninguna proforma", vbInformation, "LANVELIA")
        End If
        VLIsExiste = 0
    End Sub
    ''' <summary>
    ''' A number already taken (key violation 2627) is reported as an existing invoice, any other
    ''' error with its own message; both set VLIsExiste to 1. The caller must reset it.
    ''' </summary>
    Sub Trasladar_AFactura(ByVal vconsulta As String)
        Dim adoCommand As New SqlCommand(cn)
        Dim conex As New SqlConnection(cn)
        ' Each call opens its own connection from cn and closes it in Finally, whether or not the
        ' command fails.
        Try
            adoCommand = New SqlClient.SqlCommand(vconsulta, conex)
            adoCommand.Connection.Open()
            adoCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(Mensaje_Traslado(ex))
            VLIsExiste = 1
        Finally
            adoCommand.Connection.Close()
        End Try
    End Sub
End Class
