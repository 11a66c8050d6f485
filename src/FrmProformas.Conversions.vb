Imports System.Data.SqlClient
Partial Public Class FrmProformas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the loaded proforma into an NA invoice. It copies the header row and then its
    ''' detail rows. Each row is selected from the proforma by its number in txtfactura and series
    ''' PR, and is inserted under the series NA and the number the user types.
    ''' </summary>
    Private Sub btnCFact_Click(sender As Object, e As EventArgs) Handles btnCFact.Click
        If cbcliente.Text <> "" Then
            ' The user can convert only when a client is chosen, the grid has at least one row and
            ' the total is not zero.
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                Dim VCRegistro As String = 0
                ' VLRegistro must be set before registro_Ultimo runs, because that method reads it
                ' as the series for its MAX query. IdRegULT then holds the last number of the NA
                ' series, which is shown in the prompt.
                VLRegistro = "NA"
                registro_Ultimo()
                ' InputBox returns an empty string when the user cancels or types nothing. That
                ' case takes the Else branch below, which shows a message and leaves the form
                ' open.
                VCRegistro = InputBox("Digite el Numero de Factura a Convertir; ULT:'" & IdRegULT & "'", "Nuevo Registro")
                If VCRegistro IsNot DBNull.Value Then

                    If VCRegistro <> "" Then
                        ' The typed number and the proforma number are spliced into SQL text
                        ' inside single quotes. Doubling any quote keeps each value inside its
                        ' literal; for example O'1 becomes O''1.
                        VCRegistro = VCRegistro.Replace("'", "''")
                        Dim VNProforma As String = txtfactura.Text.Replace("'", "''")
                        'Trasladado a Fact
                        VAFactura = "INSERT INTO VTFactura " &
                             "(Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                             "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion) " &
                             "SELECT 'NA','" & VCRegistro & "',FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                             "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion FROM VTFactura WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        ' The header is copied in a single INSERT…SELECT. For example, proforma
                        ' PR/15 with 102 typed gives a new row NA/102 with the same dates, vendor,
                        ' client, price list and totals.
                        Trasladar_AFactura(VAFactura)
                        ' Trasladar_AFactura may set VLIsExiste to 1. In that case the flag is
                        ' reset so the next conversion starts clean, and the handler stops before
                        ' the detail is copied or the proforma is marked.
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        'Cargar Detalle
                        VAFactura = "INSERT INTO VTDetalleFactura " &
                            "(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) " &
                            "SELECT 'NA','" & VCRegistro & "',CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal FROM VTDetalleFactura WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        ' Detail rows are copied with the same series and number as the new
                        ' header, so they belong to it. Every PR line with the proforma number is
                        ' copied.
                        Trasladar_AFactura(VAFactura)
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        'Fin traslado Fact
                        MsgBox("Proforma Actualizada a Factura", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
                        ' The proforma is marked with estado 4 only after both copies have passed
                        ' the VLIsExiste check and the success message has been shown.
                        VAFactura = "UPDATE  VTFactura  SET estado=4 WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        Trasladar_AFactura(VAFactura)
                    Else
                        MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
                        Exit Sub
                    End If
                End If
                ' After a conversion this form closes and the sales form comes to the front.
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()
            Else
                MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
            End If
        Else
            MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
        End If
    End Sub

    Private Sub GroupBox7_Enter(sender As Object, e As EventArgs) Handles GroupBox7.Enter

    End Sub

    ''' <summary>
    ''' Works the same way as the NA conversion but uses series OV. The header also records NFactura
    ''' as "PR: " followed by the proforma number, FFactura from the date picker text, and Estado 0.
    ''' For example, proforma 15 gives NFactura "PR: 15".
    ''' </summary>
    Private Sub btnCOV_Click(sender As Object, e As EventArgs) Handles btnCOV.Click
        If cbcliente.Text <> "" Then
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                Dim VCRegistro As String = 0
                ' Sets the series for registro_Ultimo, so the prompt shows the highest existing OV
                ' number.
                VLRegistro = "OV"
                registro_Ultimo()
                VCRegistro = InputBox("Digite el Numero de Orden Vendedor a Convertir; ULT:'" & IdRegULT & "'", "Nuevo Registro")
                If VCRegistro IsNot DBNull.Value Then

                    If VCRegistro <> "" Then
                        VCRegistro = VCRegistro.Replace("'", "''")
                        Dim VNProforma As String = txtfactura.Text.Replace("'", "''")
                        'Trasladado a OV
                        VAFactura = "INSERT INTO VTFactura " &
                            "(Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                            "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion,NFactura,FFactura,Estado) " &
                            "SELECT 'OV','" & VCRegistro & "',FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                            "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion,'PR: " & VNProforma & "','" & dtpfecha.Text & "',0  " &
                            "FROM VTFactura WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        ' FFactura takes dtpfecha.Text exactly as the picker formats it, inside a
                        ' quoted literal, so the database has to accept that text as a value for
                        ' the column.
                        Trasladar_AFactura(VAFactura)
                        ' When the flag is set, the flag is reset and the handler exits, leaving
                        ' the proforma unmarked and the detail uncopied.
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        'Cargar Detalle OV
                        VAFactura = "INSERT INTO VTDetalleFactura " &
                           "(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) " &
                           "SELECT 'OV','" & VCRegistro & "',CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal " &
                           "FROM VTDetalleFactura WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        ' The detail lines are copied under OV and the typed number so they match
                        ' the header just inserted.
                        Trasladar_AFactura(VAFactura)
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        'Fin traslado OV
                        MsgBox("Proforma Actualizada a Orden Vendedor", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
                        'Actualizamos Estado 5
                        VAFactura = "UPDATE VTFactura SET estado=5 WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        ' After an OV conversion the proforma gets estado 5, which sets it apart
                        ' from NA (4) and OT (6) conversions.
                        Trasladar_AFactura(VAFactura)
                    Else
                        MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
                        Exit Sub
                    End If
                End If
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()
            Else
                MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
            End If
        Else
            MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
        End If
    End Sub

    ''' <summary>
    ''' Works like the OV conversion but uses series OT. The header gets the same NFactura, FFactura
    ''' and Estado 0 values, and the proforma ends with estado 6.
    ''' </summary>
    Private Sub btnCOT_Click(sender As Object, e As EventArgs) Handles btnCOT.Click
        If cbcliente.Text <> "" Then
            If dgvFacturacion.RowCount > 0 And txttotal.Text <> 0 Then
                Dim VCRegistro As String = 0
                ' registro_Ultimo reads this series, so the prompt shows the last OT number.
                VLRegistro = "OT"
                registro_Ultimo()
                VCRegistro = InputBox("Digite el Numero de Orden de Trabajo a Convertir; ULT:'" & IdRegULT & "'", "Nuevo Registro")
                If VCRegistro IsNot DBNull.Value Then

                    If VCRegistro <> "" Then
                        VCRegistro = VCRegistro.Replace("'", "''")
                        Dim VNProforma As String = txtfactura.Text.Replace("'", "''")
                        'Trasladado a OT
                        VAFactura = "INSERT INTO VTFactura " &
                            "(Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                            "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion,NFactura,FFactura,Estado) " &
                            "SELECT 'OT','" & VCRegistro & "',FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                            "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion,'PR: " & VNProforma & "','" & dtpfecha.Text & "',0 " &
                            " FROM VTFactura WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        ' The header is copied from the PR row first. The detail copy below only
                        ' runs if this step leaves VLIsExiste different from 1.
                        Trasladar_AFactura(VAFactura)
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        'Cargar Detalle OT
                        VAFactura = "INSERT INTO VTDetalleFactura " &
                           "(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) " &
                           "SELECT 'OT','" & VCRegistro & "',CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal " &
                           "FROM VTDetalleFactura WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        Trasladar_AFactura(VAFactura)
                        ' The flag is checked again after the detail copy, so the proforma is
                        ' marked only when both inserts get through.
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        'Fin traslado OT
                        MsgBox("Proforma Actualizada a Orden de Trabajo", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
                        'Actualizamos Estado 6
                        VAFactura = "UPDATE VTFactura SET estado=6 WHERE NoFactura='" & VNProforma & "'and Serie='PR'"
                        Trasladar_AFactura(VAFactura)
                    Else
                        MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
                        Exit Sub
                    End If
                End If
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()
            Else
                MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
            End If
        Else
            MsgBox("No se ha cargado ninguna proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
        End If
    End Sub

    ''' <summary>
    ''' Opens the sales form. When VFrmEstadoVT is not zero, it first sets the summary type to
    ''' Proformas and locks the vendor filter to this form's vendor, so the list shows only that
    ''' vendor's proformas.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        If VFrmEstadoVT <> 0 Then
            FrmVentas.cbtiporesumen.Text = "Proformas"
            FrmVentas.ckbvendedor.Checked = True
            FrmVentas.ckbvendedor.Enabled = False
            FrmVentas.cbvendedor.Text = cbvendedor.Text
            FrmVentas.cbvendedor.Enabled = False
            FrmVentas.Show()
            FrmVentas.Focus()
        Else
            FrmVentas.Show()
            FrmVentas.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Puts into IdRegULT the highest NoFactura for the series held in VLRegistro, or 0 if there is
    ''' none or the query fails. Callers set VLRegistro first and show IdRegULT in their prompt.
    ''' </summary>
    Sub registro_Ultimo()
        ' This first command is replaced by the one built at the next step on Cnx. Only that
        ' second command runs.
        Dim SQL As SqlCommand = New SqlCommand(conexion.cn)
        Dim Cnx As SqlConnection = New SqlConnection(conexion.cn)
        Try
            ' The series is passed as a parameter here, unlike the INSERT statements, which
            ' concatenate their values.
            SQL = New SqlCommand("SELECT MAX(NoFactura) AS cod FROM dbo.VTFactura where serie = @serie", Cnx)
            SQL.Parameters.AddWithValue("@serie", VLRegistro)
            SQL.Connection.Open()
            ' MAX returns a single row whose value is DBNull when the series has no rows.
            ' DBNull.ToString() is empty, which leads to 0. Otherwise the query runs again, and
            ' its result is converted. For example, "27" gives 27.
            If String.IsNullOrEmpty(SQL.ExecuteScalar().ToString()) Then
                IdRegULT = 0
            Else
                IdRegULT = CInt(SQL.ExecuteScalar().ToString())
            End If

        Catch ex As System.Exception
            ' Any failure sets IdRegULT to 0 and shows the error, including a value CInt cannot
            ' convert or a connection error, so the prompt still opens and shows ULT:'0'.
            IdRegULT = 0
            MsgBox("query: " & vbNewLine & ex.Message)
        Finally
            ' The connection is closed in Finally, so it is closed whether or not the query
            ' succeeded.
            SQL.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the loaded record into series RM under a typed number: the header first, then the
    ''' detail. It differs from the other conversions in three ways. It takes the source series from
    ''' cbTipoRegistro, it does not require a non-zero total, and it does not change the source
    ''' row's estado.
    ''' </summary>
    Private Sub BtnCRem_Click(sender As Object, e As EventArgs) Handles BtnCRem.Click
        Dim VTipoRegistro = ""
        ' Only "Proformas" maps to the source series PR. Any other choice leaves VTipoRegistro
        ' empty, and that empty value goes into the WHERE clauses unchanged.
        If cbTipoRegistro.Text = "Proformas" Then
            VTipoRegistro = "PR"
        End If
        If cbcliente.Text <> "" Then
            If dgvFacturacion.RowCount > 0 Then
                Dim VCRegistro As String = 0
                VLRegistro = "RM"
                ' The prompt shows the last RM number, read by registro_Ultimo using VLRegistro.
                registro_Ultimo()
                VCRegistro = InputBox("Digite el Numero de Remision a Convertir;ULT:'" & IdRegULT & "'", "Nuevo Registro")
                If VCRegistro IsNot DBNull.Value Then
                    If VCRegistro <> "" Then
                        VCRegistro = VCRegistro.Replace("'", "''")
                        Dim VNProforma As String = txtfactura.Text.Replace("'", "''")
                        VAFactura = "INSERT INTO VTFactura " &
                            "(Serie,NoFactura,FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                            "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion) " &
                            "SELECT 'RM','" & VCRegistro & "',FechaFactura,FechaVencimiento,CodVendedor,CodCliente," &
                            "IdlPrecios,SubTotal,IVA,IVAExento,IVANGrabado,Descuento,Total,TotalAbonado,Comision,Exenta,Observaciones,Tipo,TC,Descripcion FROM VTFactura WHERE NoFactura='" & VNProforma & "'and Serie='" & VTipoRegistro & "'"
                        ' The header insert selects from the source row that matches the typed
                        ' record number and the chosen series.
                        Trasladar_AFactura(VAFactura)
                        ' When VLIsExiste is 1, the flag is cleared and the handler returns with
                        ' the form still open.
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub
                        VAFactura = "INSERT INTO VTDetalleFactura " &
                            "(Serie,NoFactura,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal) " &
                            "SELECT 'RM','" & VCRegistro & "'ss,CodProducto,CodServicio,NombreS,Precio,CostoProm,Cantidad,Exento,IVA,IVAExento,IVANGrabado,SubTotal FROM VTDetalleFactura WHERE NoFactura='" & VNProforma & "'and Serie='" & VTipoRegistro & "'"
                        Trasladar_AFactura(VAFactura)
                        If VLIsExiste = 1 Then VLIsExiste = 0 : Exit Sub

                        ' The message is shown once both copies have passed the VLIsExiste check.
                        ' Nothing is written back to the source record afterwards.
                        MsgBox("Orden Trasladada a Remision", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")

                    Else
                        ' Unlike the other conversions, there is no Exit Sub here. An empty input
                        ' shows this message and then still falls through to close the form and
                        ' show FrmVentas.
                        MsgBox("No se ha cargado ninguna Proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
                    End If
                End If
                Me.Close()
                FrmVentas.Show()
                FrmVentas.Focus()
            Else
                MsgBox("No se ha cargado ninguna Proforma", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
            End If
        Else
            MsgBox("No se ha cargado ninguna Proformas", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "LANVELIA")
        End If
    End Sub

End Class
