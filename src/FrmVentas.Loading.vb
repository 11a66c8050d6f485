' Fills the sales summary window when it loads. The VMenuVentas mode decides which report kinds
' the combo offers, the default kind, the window title, and the query that lists one day's
' documents in ListViewVentas. The same query text is also stored in Consultas2. After loading,
' the combo text decides whether Cambiar_EstadoOrden or Cambiar_Estado formats the grid.
' Cambiar_EstadoOrden sizes and hides columns, replaces numeric status codes with labels, and
' calls Calculos when rows exist.
Partial Public Class FrmVentas
    Inherits System.Windows.Forms.Form

    Private Sub FrmVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The connection is closed before any query and checked again around each step, so a
        ' connection left open is not carried into the listing.
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        ' A VMenuVentas of 0 lists invoices (serie NA, tipo Facturacion), and 1 lists remissions
        ' (serie RM, tipo Remision). Any other value leaves the combo empty and loads no rows.
        If VMenuVentas = 0 Then


            cbtiporesumen.Items.Add("Facturacion")
            cbtiporesumen.Items.Add("Proformas")
            cbtiporesumen.Items.Add("Orden Vendedores")
            cbtiporesumen.Items.Add("Orden de Trabajo")
            cbtiporesumen.Items.Add("Remisiones Servicios")
            cbtiporesumen.Items.Add("Remisiones Vendedores")
            cbtiporesumen.Items.Add("Ordenes Digital")
            cbtiporesumen.Items.Add("Ordenes Contado")
            cbtiporesumen.Items.Add("Proformas Credito")
            cbtiporesumen.Text = "Facturacion"
            Me.Text = "Resumen de Ventas Facturación"
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

            ' CONVERT style 103 reads DtpFfin.Text as dd/mm/yyyy, so the picker's text must be in
            ' that form. Only rows dated exactly that day are shown, with the highest Registro
            ' first.
            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha = CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and serie='NA' and tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
            Consultas2 = "select * from VTLFacturas where (Fecha = CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and serie='NA' and tipo='Facturacion' order by Registro DESC"
        ElseIf VMenuVentas = 1 Then

            cbtiporesumen.Items.Add("Remisiones Insumos")
            cbtiporesumen.Items.Add("Remisiones Servicios")
            cbtiporesumen.Text = "Remisiones Insumos"

            Me.Text = "Resumen de Ventas Remisiones"
            If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha = CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and serie='RM' and tipo='Remision' order by Registro DESC", "ais", "Ventas")
            Consultas2 = "select * from VTLFacturas where (Fecha = CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and serie='RM' and tipo='Remision' order by Registro DESC"
        End If
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()

        ' The defaults set above ("Facturacion", "Remisiones Insumos" or empty) match none of
        ' these five order kinds, so Cambiar_Estado always runs at load. This branch matters only
        ' when the combo holds an order kind.
        If cbtiporesumen.Text = "Orden Vendedores" Or cbtiporesumen.Text = "Orden de Trabajo" Or cbtiporesumen.Text = "Ordenes Digital" Or cbtiporesumen.Text = "Ordenes Contado" Or cbtiporesumen.Text = "Proformas Credito" Then
            Cambiar_EstadoOrden()
        Else
            Cambiar_Estado()

        End If



    End Sub
    ''' <summary>
    ''' Lays out the grid for order listings, turns the numeric status in column 11 into words, and
    ''' then totals the rows.
    ''' </summary>
    Sub Cambiar_EstadoOrden()
        ' A width of 0 hides columns 0, 8, 9, 10 and 12 while keeping their data. The query must
        ' return at least 13 columns, because each index is addressed directly.
        ListViewVentas.Columns(0).Width = 0
        ListViewVentas.Columns(1).Width = 55
        ListViewVentas.Columns(2).Width = 80
        ListViewVentas.Columns(3).Width = 280
        ListViewVentas.Columns(4).Width = 115
        ListViewVentas.Columns(5).Width = 125
        ListViewVentas.Columns(6).Width = 72
        ListViewVentas.Columns(7).Width = 65
        ListViewVentas.Columns(8).Width = 0
        ListViewVentas.Columns(9).Width = 0
        ListViewVentas.Columns(10).Width = 0
        ListViewVentas.Columns(11).Width = 65
        ListViewVentas.Columns(12).Width = 0
        Dim lv As Integer
        For lv = 0 To ListViewVentas.Items.Count - 1
            For lv1 As Integer = 0 To ListViewVentas.Items.Item(lv).SubItems.Count - 1
                ' Only column 11 is rewritten, and the codes 0 to 9 map to labels; for example,
                ' "4" becomes "Cobrado". A label that is already converted is not numeric and is
                ' skipped, so a second call leaves it as it is. Numbers outside 0 to 9 stay as
                ' digits.
                If lv1 = 11 Then
                    If IsNumeric(ListViewVentas.Items(lv).SubItems(lv1).Text) = True Then
                        If ListViewVentas.Items(lv).SubItems(lv1).Text = 0 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Pendiente"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 1 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Impresa"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 2 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Cheque"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 3 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Proformas"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 4 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Cobrado"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 5 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Abonado"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 6 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Remisionado"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 7 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Facturada"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 8 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Incobrable"
                        ElseIf ListViewVentas.Items(lv).SubItems(lv1).Text = 9 Then
                            ListViewVentas.Items(lv).SubItems(lv1).Text = "Anulado"
                        End If
                    End If
                End If
            Next
        Next

        ' Calculos is skipped on an empty list.
        If ListViewVentas.Items.Count > 0 Then Calculos()
    End Sub


End Class
