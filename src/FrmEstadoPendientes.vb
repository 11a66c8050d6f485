' Lists pending balances from the Estado_Pendientes view for one document type: invoicing, supply
' remissions or service remissions. The list can be narrowed by client or by date range, and the
' balance column is summed into txtbalance. Load fills cbDPagar according to VMenuVentas and then
' calls Cargar_Lista. Changing the type, choosing a client or pressing the show button re-queries
' the list, each time closing CnxSql first if it is open and then recomputing the total with
' Calculos. A double-clicked row or the new-receipt button hands values to FrmRecibosCobros
' through shared RC variables and VSINuevo.
Imports MySql.Data.MySqlClient

Public Class FrmEstadoPendientes
    ''' <summary>
    ''' Running sum of column 6, rebuilt by Calculos after every reload.
    ''' </summary>
    Private VBalance As Decimal

    Private Sub FrmEstadoPendientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset to 0 here and by the double-click path; only BtnNRC sets it to 1 before opening
        ' FrmRecibosCobros.
        VSINuevo = 0
        ' With VMenuVentas 0 only Facturacion is offered; otherwise both remission types are
        ' offered, with Remisiones Insumos preselected.
        If VMenuVentas = 0 Then
            cbDPagar.Text = "Facturacion"
            cbDPagar.Items.Add("Facturacion")
        Else
            cbDPagar.Text = "Remisiones Insumos"
            cbDPagar.Items.Add("Remisiones Insumos")
            cbDPagar.Items.Add("Remisiones Servicios")
        End If
        ' Cargar_Lista branches on cbDPagar.Text, so it must run after the text is set above.
        Cargar_Lista()
    End Sub

    Private Sub cbcliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbcliente.GotFocus
        ' The client list is reloaded each time the combo gains focus; both remission types share
        ' the clients whose Tipo is Remision.
        If cbDPagar.Text = "Facturacion" Then
            funciones.cargar_combobox(cbcliente, "select (Nombres + ' ' +  CASE WHEN CCClientes.Apellidos IS NULL THEN '' ELSE CCClientes.Apellidos END) as Cliente,CodCliente from CCClientes where Tipo='Facturacion' order by Cliente", "Cliente", "CodCliente")
        Else
            funciones.cargar_combobox(cbcliente, "select (Nombres + ' ' +  CASE WHEN CCClientes.Apellidos IS NULL THEN '' ELSE CCClientes.Apellidos END) as Cliente,CodCliente from CCClientes where Tipo='Remision' order by Cliente", "Cliente", "CodCliente")
        End If
    End Sub

    Private Sub cbcliente_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbcliente.SelectedIndexChanged
        If cbcliente.Text <> "" Then

            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
            ' Index 1 is CodCliente, the second field of the query that fills this combo.
            Dim VCodCliente As Integer = cbcliente.SelectedItem(1)

            ' Each type maps to a serie/Tipo pair: Facturacion to NA, Remisiones Insumos to RM and
            ' Remisiones Servicios to RMS, the last two with Tipo Remision.
            If cbDPagar.Text = "Facturacion" Then
                funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where CodCliente='" & VCodCliente & "' and serie='NA' and Tipo='Facturacion'", "ais", "Ventas")
            ElseIf cbDPagar.Text = "Remisiones Insumos" Then
                funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where CodCliente='" & VCodCliente & "' and serie='RM' and Tipo='Remision'", "ais", "Ventas")
            ElseIf cbDPagar.Text = "Remisiones Servicios" Then
                funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where CodCliente='" & VCodCliente & "' and serie='RMS' and Tipo='Remision'", "ais", "Ventas")
            End If

            ' Columns 2 and 7 are given zero width rather than removed, because the double-click
            ' handler still reads them.
            ListViewFacturas.Columns(2).Width = 0
            ListViewFacturas.Columns(7).Width = 0

            Calculos()
        End If

    End Sub

    ''' <summary>
    ''' Adds subitem 6 of every row and shows the result with thousands separators and two decimals;
    ''' for example, rows of 1500 and 250.5 give " 1,750.50", and an empty list gives " 0.00".
    ''' Callers use only the text it sets.
    ''' </summary>
    Private Function Calculos() As Double
        'Calculamos los totales
        VBalance = 0
        For i As Integer = ListViewFacturas.Items.Count - 1 To 0 Step -1
            VBalance = VBalance + CDec(ListViewFacturas.Items(i).SubItems(6).Text)
        Next
        txtbalance.Text = Format(VBalance, " #,##0.00")
    End Function

    Private Sub ListViewFacturas_DoubleClick(sender As Object, e As System.EventArgs) Handles ListViewFacturas.DoubleClick
        If ListViewFacturas.SelectedItems.Count > 0 Then
            ' When several rows are selected, each pass overwrites the RC values, so the row at
            ' index 0 is the one passed on.
            For i As Integer = ListViewFacturas.SelectedItems.Count - 1 To 0 Step -1
                RCNoFactura = Trim(ListViewFacturas.SelectedItems(i).SubItems(1).Text)
                RCCodCliente = Trim(ListViewFacturas.SelectedItems(i).SubItems(2).Text)
                RCNCliente = Trim(ListViewFacturas.SelectedItems(i).SubItems(3).Text)
                RCMontoPago = Trim(ListViewFacturas.SelectedItems(i).SubItems(6).Text)
                ' Column 0 holds the document date, parsed by CDate with the current culture.
                RCfechaR = CDate(Trim(ListViewFacturas.SelectedItems(i).SubItems(0).Text))
                RCCodCuenta = Trim(ListViewFacturas.SelectedItems(i).SubItems(7).Text)
                ' The receipt series follows the type (RO for NA, RI for RM, RS for RMS), and
                ' RCSerieF keeps the document series.
                If cbDPagar.Text = "Facturacion" Then
                    RCSerie = "RO"
                    RCSerieF = "NA"
                ElseIf cbDPagar.Text = "Remisiones Insumos" Then
                    RCSerie = "RI"
                    RCSerieF = "RM"
                Else
                    RCSerie = "RS"
                    RCSerieF = "RMS"
                End If
            Next
            VSINuevo = 0
            ' This form closes before FrmRecibosCobros opens, so the receiving form depends only
            ' on the shared RC values.
            Me.Close()
            FrmRecibosCobros.Show()
        End If
    End Sub

    Private Sub btnmostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmostrar.Click
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        If cbDPagar.Text = "Facturacion" Then
            ' Picker text is converted with SQL Server style 103 (day/month/year), so the pickers
            ' must display dates in that order. This query ignores the selected client, hides only
            ' column 2 and clears cbcliente afterwards.
            funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where serie='NA' and Tipo='Facturacion' and (Fecha>= CONVERT(DATETIME,'" + DtpFinicio.Text + "', 103)) and (Fecha <= CONVERT(DATETIME,'" + DtpFfin.Text + "', 103)) ", "ais", "Ventas")
        ElseIf cbDPagar.Text = "Remisiones Insumos" Then
            funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where serie='RM' and Tipo='Remision' and (Fecha>= CONVERT(DATETIME,'" + DtpFinicio.Text + "', 103)) and (Fecha <= CONVERT(DATETIME,'" + DtpFfin.Text + "', 103)) ", "ais", "Ventas")
        ElseIf cbDPagar.Text = "Remisiones Servicios" Then
            funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where serie='RMS' and Tipo='Remision' and (Fecha>= CONVERT(DATETIME,'" + DtpFinicio.Text + "', 103)) and (Fecha <= CONVERT(DATETIME,'" + DtpFfin.Text + "', 103)) ", "ais", "Ventas")
        End If
        ListViewFacturas.Columns(2).Width = 0
        Calculos()
        cbcliente.Text = ""
    End Sub

    Private Sub FrmEstadoPendientes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        ' Once the Validated event fires, the form closes itself after closing CnxSql.
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Me.Close()
    End Sub

    Private Sub btsalir_Click(sender As System.Object, e As System.EventArgs) Handles btsalir.Click
        Me.Close()
        FrmVentas.Focus()
    End Sub

    Private Sub ListViewFacturas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewFacturas.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Switching the type reloads the whole list for that type and clears the client.
    ''' </summary>
    Private Sub cbDPagar_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbDPagar.SelectedIndexChanged
        Cargar_Lista()
    End Sub

    ''' <summary>
    ''' Shared loader for Load and the type combo; it applies no client or date filter.
    ''' </summary>
    Sub Cargar_Lista()
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        If cbDPagar.Text = "Facturacion" Then
            funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where Serie='NA' and Tipo='Facturacion'", "ais", "Ventas")
        ElseIf cbDPagar.Text = "Remisiones Insumos" Then
            funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where Serie='RM' and Tipo='Remision'", "ais", "Ventas")
        ElseIf cbDPagar.Text = "Remisiones Servicios" Then
            funciones.mostrar_ListView(ListViewFacturas, "select * from Estado_Pendientes where Serie='RMS' and Tipo='Remision'", "ais", "Ventas")
        End If
        ListViewFacturas.Columns(2).Width = 0
        ListViewFacturas.Columns(7).Width = 0
        cbcliente.Text = ""
        Calculos()
    End Sub

    ''' <summary>
    ''' Starts a new receipt: sets only the series pair and VSINuevo 1, leaves the RC row values
    ''' untouched, and keeps this form open.
    ''' </summary>
    Private Sub BtnNRC_Click(sender As Object, e As EventArgs) Handles BtnNRC.Click
        If cbDPagar.Text = "Facturacion" Then
            RCSerie = "RO"
            RCSerieF = "NA"
        ElseIf cbDPagar.Text = "Remisiones Insumos" Then
            RCSerie = "RI"
            RCSerieF = "RM"
        Else
            RCSerie = "RS"
            RCSerieF = "RMS"
        End If
        VSINuevo = 1
        FrmRecibosCobros.Show()
    End Sub
End Class
