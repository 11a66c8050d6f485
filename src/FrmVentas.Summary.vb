Imports WindowsApplication1.funciones
Imports System.Drawing.Text
Partial Public Class FrmVentas
    Inherits Form

    ''' <summary>
    ''' Fills ListViewVentas from VTLFacturas according to the filter controls on the form. It then
    ''' stores a matching query text in Consultas2 and calls one of the two state routines. Three
    ''' modes are checked in a fixed order: lookup by invoice number when ckbFactura is checked,
    ''' otherwise lookup by state when ckbestados is checked, otherwise lookup by date range. Each
    ''' mode then narrows by the summary type chosen in cbtiporesumen and, where it applies, by
    ''' currency and by seller or client. Every query goes to mostrar_ListView with the list view,
    ''' the strings "ais" and "Ventas", and sometimes the parameter array from Parametros.
    ''' </summary>
    Private Sub btnmostrar_Click(sender As Object, e As EventArgs) Handles btnmostrar.Click
        ' Stays 0 when cbestados holds none of the texts tested below, so an unmatched state is
        ' queried as Estado = '0'.
        Dim estado As Integer
        ' Serie and tipo start empty and keep that value when cbtiporesumen matches none of the
        ' summaries listed below. Only the state-mode queries read these two variables; the other
        ' modes write their series and type straight into the SQL text.
        Dim Serie As String = ""
        Dim tipo As String = ""
        ' Takes a snapshot of the invoice, seller and client texts on every click. Parametros
        ' reads this shared array, so it has to be filled before any query below asks for
        ' parameters. Its order (invoice, seller, client) is the order Parametros relies on.
        Filtro2 = {cbfactura.Text, cbvendedor.Text, cbcliente.Text}
        ' Closes the shared connection if a previous operation left it open, so each query below
        ' begins from a closed connection.
        If conexion.CnxSql.State = ConnectionState.Open Then conexion.CnxSql.Close()
        ' One single-line If whose Else If parts are joined by line continuations, so at most one
        ' assignment runs. For example, "Cobrado" gives 4, which the state queries then compare as
        ' the text Estado = '4'. The values 3, 6 and 8 are never produced here.
        If cbestados.Text = "Contado" Then estado = 0 _
           Else If cbestados.Text = "Credito" Then estado = 1 _
           Else If cbestados.Text = "Cheque" Then estado = 2 _
           Else If cbestados.Text = "Cobrado" Then estado = 4 _
           Else If cbestados.Text = "Abono" Then estado = 5 _
           Else If cbestados.Text = "Anulado" Then estado = 9 _
           Else If cbestados.Text = "Facturada" Then estado = 7
        ' A separate statement that runs after the chain above. "Pendiente" also yields 0, so it
        ' selects the same Estado = '0' rows as "Contado".
        If cbestados.Text = "Pendiente" Then estado = 0
        ' Maps each summary name to a series code and a Tipo value for the state-mode queries.
        ' Both "Remisiones Insumos" and "Remisiones Servicios" use series RM, so only their Tipo
        ' ("Remision" versus "Facturacion") keeps their rows apart.
        If cbtiporesumen.Text = "Facturacion" Then
            Serie = "NA"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Proformas" Then
            Serie = "PR"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Remisiones Insumos" Then
            ' The only summary whose Tipo is "Remision". Every other listed summary uses
            ' "Facturacion".
            Serie = "RM"
            tipo = "Remision"
        ElseIf cbtiporesumen.Text = "Remisiones Servicios" Then
            Serie = "RM"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Remisiones Vendedores" Then
            ' RMV is a code separate from RM, so the string comparison in SQL never matches seller
            ' remissions when the query asks for RM.
            Serie = "RMV"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Orden Vendedores" Then
            Serie = "OV"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Orden de Trabajo" Then
            Serie = "OT"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Ordenes Digital" Then
            Serie = "OD"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Ordenes Contado" Then
            Serie = "OC"
            tipo = "Facturacion"
        ElseIf cbtiporesumen.Text = "Proformas Credito" Then
            Serie = "PC"
            tipo = "Facturacion"
        End If
        ' ckbFactura takes priority. If it and ckbestados are both checked, only the
        ' invoice-number branch runs and the state filters are ignored.
        If ckbFactura.Checked = True Then
            ' Invoice mode matches a single Registro value taken from cbfactura, through
            ' @Registro. The date pickers and the seller and client filters play no part here,
            ' although all three parameters are still supplied.
            If cbtiporesumen.Text = "Facturacion" Then
                ' Only the "Facturacion" summary is split by currency in this mode. If CbMoneda is
                ' neither "C$" nor "USD $", no query runs, and Consultas2 keeps whatever text it
                ' held from the previous click.
                If CbMoneda.Text = "C$" Then
                    ' Cordoba rows are the ones whose TC column is null; dollar rows have a TC
                    ' value. Results are sorted with the highest Registro first.
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='NA') and TC is null order by Registro DESC", "ais", "Ventas", Parametros())
                    ' Consultas2 keeps the same filter without the ORDER BY clause. Any later use
                    ' of this shared field sees the query from the most recent branch that ran.
                    Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='NA') and TC is null"
                ElseIf CbMoneda.Text = "USD $" Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='NA') and TC is not null order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='NA') and TC is not null"
                End If
            ElseIf cbtiporesumen.Text = "Proformas" Then
                ' Proformas are looked up by Registro and series PR with no currency split, so
                ' cordoba and dollar proformas with that number both appear.
                mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='PR') order by Registro DESC", "ais", "Ventas", Parametros())
                Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='PR')"
            ElseIf cbtiporesumen.Text = "Orden Vendedores" Then
                ' Three-way choice on the remission flags. CkbRM selects Remisionado = 0, CkbSRem
                ' selects Remisionado > 0, and neither selects all rows. CkbRM is tested first, so
                ' it wins when both boxes are checked.
                If CkbRM.Checked Then
                    ' Rows whose Remisionado column is zero.
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OV') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OV')"
                ElseIf CkbSRem.Checked Then
                    ' Rows whose Remisionado is positive; rows with a null Remisionado fail both
                    ' this test and the zero test.
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OV') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OV')"
                Else
                    ' With neither remission box checked, the Remisionado column is not tested at
                    ' all.
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OV') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OV')"
                End If

            ElseIf cbtiporesumen.Text = "Orden de Trabajo" Then
                ' The same three-way remission split as for seller orders, applied to series OT.
                ' The SQL compares lowercase remisionado, which matches the column only when the
                ' database collation is case-insensitive.
                If CkbRM.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OT') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OT')"
                ElseIf CkbSRem.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OT') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OT')"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OT') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OT')"
                End If

            ElseIf cbtiporesumen.Text = "Ordenes Digital" Then
                ' The same remission split, applied to series OD.
                If CkbRM.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OD') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OD')"
                ElseIf CkbSRem.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OD') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OD')"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OD') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OD')"
                End If
            ElseIf cbtiporesumen.Text = "Ordenes Contado" Then
                ' The same remission split, applied to series OC.
                If CkbRM.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OC') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OC')"
                ElseIf CkbSRem.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OC') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='OC')"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OC') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='OC')"
                End If

            ElseIf cbtiporesumen.Text = "Proformas Credito" Then
                ' The same remission split, applied to series PC. Proformas Credito is grouped
                ' with the orders here and in the state dispatch below, unlike plain Proformas.
                If CkbRM.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='PC') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado=0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='PC')"
                ElseIf CkbSRem.Checked Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='PC') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where  remisionado>0 and Registro = @Registro and Tipo='" & tipo & "'  and (serie='PC')"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='PC') order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='PC')"
                End If

            ElseIf cbtiporesumen.Text = "Remisiones Insumos" Then
                ' Insumos and Servicios both look up series RM. What separates them is the Tipo
                ' value taken from the mapping above: "Remision" here, "Facturacion" in the next
                ' branch.
                mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "' and Tipo='" & tipo & "'  and (serie='RM') order by Registro DESC", "ais", "Ventas", Parametros())
                Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='RM')"
            ElseIf cbtiporesumen.Text = "Remisiones Servicios" Then
                ' The same Registro under series RM, restricted to Tipo "Facturacion".
                mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='RM') order by Registro DESC", "ais", "Ventas", Parametros())
                Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='RM')"

            ElseIf cbtiporesumen.Text = "Remisiones Vendedores" Then
                ' Seller remissions are looked up by Registro under series RMV, with no
                ' remission-flag or currency split.
                mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='RMV') order by Registro DESC", "ais", "Ventas", Parametros())
                Consultas2 = "select * from VTLFacturas where Registro = @Registro and Tipo='" & tipo & "'  and (serie='RMV')"
            End If
            ' The five order-style summaries go to Cambiar_EstadoOrden and every other summary
            ' text goes to Cambiar_Estado. This call runs even when no query above matched the
            ' chosen summary or currency.
            If cbtiporesumen.Text = "Orden Vendedores" Or cbtiporesumen.Text = "Orden de Trabajo" Or cbtiporesumen.Text = "Ordenes Digital" Or cbtiporesumen.Text = "Ordenes Contado" Or cbtiporesumen.Text = "Proformas Credito" Then
                Cambiar_EstadoOrden()
            Else
                Cambiar_Estado()
            End If
            '=====================fin( facturas )
        ElseIf ckbestados.Checked = True Then
            '/////////////inicio(estados)
            If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then

                ' State mode uses the Serie and tipo chosen by the mapping above, so one block of
                ' queries serves every summary type. The currency split applies to all of them:
                ' "C$" selects null TC, and any other CbMoneda text, including an empty one,
                ' selects non-null TC.
                If CbMoneda.Text = "C$" Then
                    ' Filters by series, type, an inclusive date range, seller, client and the
                    ' numeric state code written as a quoted literal. CONVERT style 103 reads
                    ' dd/mm/yyyy, so the picker text must be in day/month/year order for the range
                    ' to mean the dates shown.
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and Estado = '" & estado & "' and TC is null order by Registro DESC", "ais", "Ventas", Parametros())
                    ' This branch's copy in Consultas2 keeps the ORDER BY clause, unlike the
                    ' seller-only and unfiltered copies below.
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and Estado = '" & estado & "' and TC is null order by Registro DESC"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and Estado = '" & estado & "' and TC is not null order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and Estado = '" & estado & "' and TC is not null order by Registro DESC"
                End If

            ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then


                ' The client-only case needs ckbvendedor unchecked. If the seller box is checked
                ' but cbvendedor still shows the placeholder "Vendedor", this case is skipped as
                ' well, and the client filter is used only if no later case catches it.
                If CbMoneda.Text = "C$" Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and Estado = '" & estado & "' and TC is null order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and Estado = '" & estado & "' and TC is null order by Registro DESC"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and Estado = '" & estado & "' and TC is not null order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and Estado = '" & estado & "' and TC is not null order by Registro DESC"
                End If
            ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then

                ' The seller-only case needs ckbcliente unchecked. A checked client box that still
                ' shows the placeholder "Cliente" fails every filtered case and falls through to
                ' the unfiltered query below.
                If CbMoneda.Text = "C$" Then
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Estado = '" & estado & "' and TC is null order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Estado = '" & estado & "' and TC is null"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Estado = '" & estado & "' and TC is not null order by Registro DESC", "ais", "Ventas", Parametros())
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and  (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Estado = '" & estado & "' and TC is not null"
                End If
            Else
                ' Catch-all case. For example, if ckbvendedor is checked with "Vendedor" still
                ' shown and ckbcliente is unchecked, the first test fails on the client box, the
                ' second fails on the checked seller box and the third fails on the placeholder,
                ' so this case runs. Because the text contains no @ names, no parameter array is
                ' passed.
                If CbMoneda.Text = "C$" Then
                    ' Only series, type, date range, state and currency restrict this list.
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and Estado = '" & estado & "' and TC is null order by Registro DESC", "ais", "Ventas")
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and Estado = '" & estado & "' and TC is null"
                Else
                    mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and Estado = '" & estado & "' and TC is not null order by Registro DESC", "ais", "Ventas")
                    Consultas2 = "select * from VTLFacturas where Serie='" & Serie & "' and Tipo='" & tipo & "' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and Estado = '" & estado & "' and TC is not null"
                End If
            End If
            'fin(estados)
            If cbtiporesumen.Text = "Orden Vendedores" Or cbtiporesumen.Text = "Orden de Trabajo" Or cbtiporesumen.Text = "Ordenes Digital" Or cbtiporesumen.Text = "Ordenes Contado" Or cbtiporesumen.Text = "Proformas Credito" Then
                Cambiar_EstadoOrden()
            Else
                Cambiar_Estado()
            End If
        Else
            ' Only date mode checks the range order; state mode sends reversed dates straight to
            ' SQL. Both picker texts are converted to dates before comparing. For example, a start
            ' of 15/03 and an end of 10/03 compare as greater than zero and stop here.
            If DateTime.Compare(DtpFinicio.Text, DtpFfin.Text) > 0 Then
                ' On a reversed range nothing is queried, the list and Consultas2 keep their
                ' previous contents, and neither state routine is called.
                MsgBox("Rango de Fechas Invalidas", MsgBoxStyle.Information, "SAIS")
            Else
                ' Date mode writes each series code and Tipo directly into the SQL rather than
                ' using Serie and tipo. Only "Facturacion" is split by currency here; the other
                ' summaries return both currencies.
                If cbtiporesumen.Text = "Facturacion" Then

                    ' The same four-way choice is used for every summary type below: seller and
                    ' client, client only, seller only, then no party filter. Each filtered case
                    ' requires its box to be checked and its combo to show something other than
                    ' the placeholder text, so a checked box with the placeholder still showing
                    ' does not filter by that field.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        If CbMoneda.Text = "C$" Then
                            ' Invoices, series NA, in cordobas (null TC) for one seller and one
                            ' client within the inclusive date range.
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is null order by Registro DESC", "ais", "Ventas", Parametros())
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is null"
                        Else
                            ' The dollar counterpart: the same filter with TC present, reached by
                            ' any CbMoneda text other than "C$".
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is not null order by Registro DESC", "ais", "Ventas", Parametros())
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is not null"
                        End If
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        ' Client-only invoice list; @Vendedor is supplied by Parametros but not
                        ' referenced in the text.
                        If CbMoneda.Text = "C$" Then
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is null order by Registro DESC", "ais", "Ventas", Parametros())
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is null"
                        Else
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is not null order by Registro DESC", "ais", "Ventas", Parametros())
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente and (serie='NA') and Tipo='Facturacion' and TC is not null"
                        End If
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        ' Seller-only invoice list. Here Consultas2 also keeps the ORDER BY
                        ' clause.
                        If CbMoneda.Text = "C$" Then
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and (serie='NA') and Tipo='Facturacion' and TC is null order by Registro DESC", "ais", "Ventas", Parametros())
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and (serie='NA') and Tipo='Facturacion' and TC is null order by Registro DESC"
                        Else
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and (serie='NA') and Tipo='Facturacion' and TC is not null order by Registro DESC", "ais", "Ventas", Parametros())
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and (serie='NA') and Tipo='Facturacion' and TC is not null order by Registro DESC"
                        End If

                    Else
                        ' Unfiltered invoice list for the range. With no @ names in the text, the
                        ' call omits the parameter array.
                        If CbMoneda.Text = "C$" Then
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and (serie='NA') and Tipo='Facturacion' and TC is null order by Registro DESC", "ais", "Ventas")
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and (serie='NA') and Tipo='Facturacion' and TC is null"
                        Else
                            mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and (serie='NA') and Tipo='Facturacion' and TC is not null order by Registro DESC", "ais", "Ventas")
                            Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and (serie='NA') and Tipo='Facturacion' and TC is not null"
                        End If
                    End If
                    '==================
                ElseIf cbtiporesumen.Text = "Proformas" Then
                    ' Proformas ignore currency. The displayed filtered queries carry no ORDER BY,
                    ' so row order is whatever the database returns, while the Consultas2 copies
                    ' are sorted by Registro descending.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='PR' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='PR' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='PR' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='PR' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='PR' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='PR' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        ' Unfiltered proformas are the one Proformas case sorted on screen; its
                        ' Consultas2 copy is left unsorted.
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='PR' and Tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='PR' and Tipo='Facturacion'"
                    End If
                ElseIf cbtiporesumen.Text = "Orden Vendedores" Then
                    ' Seller orders use the same four-way party filter on series OV, with no
                    ' currency or remission-flag test in date mode.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OV' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OV' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OV' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OV' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        ' The clauses come in a different order from the other seller-only
                        ' queries, but because they are all joined by AND, the rows selected are
                        ' the same.
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where Vendedor = @Vendedor  and serie='OV' and Tipo='Facturacion' and (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='OV' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OV' and Tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OV' and Tipo='Facturacion'"
                    End If
                ElseIf cbtiporesumen.Text = "Orden de Trabajo" Then


                    ' Work orders, series OT, using the same four-way party filter.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OT' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OT' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OT' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OT' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='OT' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='OT' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OT' and Tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OT' and Tipo='Facturacion'"
                    End If

                ElseIf cbtiporesumen.Text = "Ordenes Digital" Then
                    ' Digital orders, series OD, using the same four-way party filter.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OD' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OD' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OD' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OD' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='OD' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='OD' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OD' and Tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OD' and Tipo='Facturacion'"
                    End If
                ElseIf cbtiporesumen.Text = "Ordenes Contado" Then
                    ' Cash orders, series OC, using the same four-way party filter.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OC' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='OC' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OC' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='OC' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='OC' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='OC' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OC' and Tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='OC' and Tipo='Facturacion'"
                    End If

                ElseIf cbtiporesumen.Text = "Proformas Credito" Then
                    ' Credit proformas, series PC, using the same four-way party filter; they are
                    ' handed to Cambiar_EstadoOrden below.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='PC' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='PC' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='PC' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='PC' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='PC' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='PC' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='PC' and Tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='PC' and Tipo='Facturacion'"
                    End If

                    '==========
                ElseIf cbtiporesumen.Text = "Remisiones Insumos" Then
                    ' Supply remissions are the only date-mode summary that asks for Tipo
                    ' "Remision". These filtered displayed queries are also sorted, unlike most
                    ' other summaries.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='RM' and Tipo='Remision' order by Registro DESC", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='RM' and Tipo='Remision' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='RM' and Tipo='Remision' order by Registro DESC", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='RM' and Tipo='Remision' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='RM' and Tipo='Remision' order by Registro DESC", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='RM' and Tipo='Remision' order by Registro DESC"
                    Else
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='RM' and Tipo='Remision'", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='RM' and Tipo='Remision'"
                    End If

                ElseIf cbtiporesumen.Text = "Remisiones Servicios" Then
                    ' Service remissions share series RM with supply remissions and are told apart
                    ' only by Tipo "Facturacion".
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='RM' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='RM' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='RM' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='RM' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='RM' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='RM' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='RM' and Tipo='Facturacion' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='RM' and Tipo='Facturacion'"
                    End If

                ElseIf cbtiporesumen.Text = "Remisiones Vendedores" Then
                    ' Seller remissions, series RMV, using the same four-way party filter.
                    If ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='RMV' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor and Cliente = @Cliente  and serie='RMV' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = False And cbcliente.Text <> "Cliente" And ckbcliente.Checked = True Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='RMV' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Cliente = @Cliente  and serie='RMV' and Tipo='Facturacion' order by Registro DESC"
                    ElseIf ckbvendedor.Checked = True And cbvendedor.Text <> "Vendedor" And ckbcliente.Checked = False Then
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='RMV' and Tipo='Facturacion'", "ais", "Ventas", Parametros())
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) and Vendedor = @Vendedor  and serie='RMV' and Tipo='Facturacion' order by Registro DESC"
                    Else
                        ' Unfiltered seller remissions for the range, sorted by Registro
                        ' descending on screen.
                        mostrar_ListView(ListViewVentas, "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='RMV' order by Registro DESC", "ais", "Ventas")
                        Consultas2 = "select * from VTLFacturas where (Fecha >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and (Fecha <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103))  and serie='RMV'"
                    End If
                End If
                ' The same order-versus-other dispatch, reached only when the date range passed
                ' the check above.
                If cbtiporesumen.Text = "Orden Vendedores" Or cbtiporesumen.Text = "Orden de Trabajo" Or cbtiporesumen.Text = "Ordenes Digital" Or cbtiporesumen.Text = "Ordenes Contado" Or cbtiporesumen.Text = "Proformas Credito" Then
                    Cambiar_EstadoOrden()
                Else
                    Cambiar_Estado()
                End If
            End If
        End If
    End Sub

    ''' <summary>The invoice, seller and client the list was asked for, as its query's parameters.</summary>
    Private Function Parametros() As SqlClient.SqlParameter()
        ' Builds a new array on every call, so no SqlParameter object is shared between two
        ' commands. Index 0 of Filtro2 feeds @Registro, 1 feeds @Vendedor and 2 feeds @Cliente, so
        ' Filtro2 needs at least three elements. Placeholder texts such as "Vendedor" are passed
        ' through unchanged as values.
        Return {New SqlClient.SqlParameter("@Registro", Filtro2(0)), New SqlClient.SqlParameter("@Vendedor", Filtro2(1)), New SqlClient.SqlParameter("@Cliente", Filtro2(2))}
    End Function

End Class
