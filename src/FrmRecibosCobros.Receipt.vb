Imports System.Data.SqlClient

Partial Public Class FrmRecibosCobros

    ''' <summary>
    ''' Opens the next receipt of series RCSerie. From a listed document (VSINuevo 0) it shows that
    ''' document's client, the client's pending documents of series RCSerieF, and the document itself
    ''' in cbfacturas and txtmonto; a new receipt (VSINuevo 1) waits for a client to be chosen.
    ''' </summary>
    Private Sub FrmRecibosCobros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The receipt number is one past the highest already stored for series RCSerie; for
        ' example, a highest of 57 shows 58.
        Dim Cmd As New SqlCommand("SELECT MAX(NoRecibo) FROM CJReciboCobro WHERE Serie = @Serie", New SqlConnection(cn))
        Cmd.Parameters.AddWithValue("@Serie", RCSerie)
        Cmd.Connection.Open()
        ' Val parses the scalar's text, and the sum of one is put into txtrecibo as text.
        txtrecibo.Text = Val(Cmd.ExecuteScalar().ToString()) + 1
        Cmd.Connection.Close()
        ' In this branch the RC values describe the listed document the form is opened for.
        If VSINuevo = 0 Then
            txtcliente.Text = RCCodCliente
            cbcliente.Text = RCNCliente
            cbfacturas.Text = RCNoFactura
            txtmonto.Text = RCMontoPago
            ' Pendientes reads the client code from txtcliente, so txtcliente must be filled
            ' before this call.
            Pendientes()
            ' This highlights the opened document among the pending ones and deselects every other
            ' row.
            For Each item As ListViewItem In ListVFacturas.Items
                item.Selected = (item.Text = RCNoFactura)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The shared CnxSql is closed, if open, before the form closes.
    ''' </summary>
    Private Sub FrmRecibosCobros_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        Me.Close()
    End Sub

    ''' <summary>The client's documents still to collect of series RCSerieF (Registro, Saldo), and their sum.</summary>
    Sub Pendientes()
        ' SqlDataAdapter.Fill opens the shared Cnx when it is closed and closes it again
        ' afterwards.
        Dim da As New SqlDataAdapter("select Registro, Saldo from Estado_Pendientes where CodCliente = @CodCliente and Serie = @Serie order by Registro", Cnx)
        ' Val gives 0 for text that does not start with a number.
        da.SelectCommand.Parameters.AddWithValue("@CodCliente", Val(txtcliente.Text))
        da.SelectCommand.Parameters.AddWithValue("@Serie", RCSerieF)
        Dim tabla As New DataTable
        da.Fill(tabla)
        Dim VTPendiente As Decimal = 0
        ' The list is cleared before filling, so choosing another client replaces the rows rather
        ' than adding to them.
        ListVFacturas.Items.Clear()
        For Each fila As DataRow In tabla.Rows
            ListVFacturas.Items.Add(New ListViewItem({fila(0).ToString, fila(1).ToString}))
            ' Saldos of 100.00 and 1,250.50 sum to 1350.50, which the format below shows as "
            ' 1,350.50" with its literal leading space.
            VTPendiente = VTPendiente + CDec(fila(1))
        Next
        txtTPendiente.Text = Format(VTPendiente, " #,##0.00")
    End Sub

    Private Sub cbcliente_GotFocus(sender As Object, e As EventArgs) Handles cbcliente.GotFocus
        ' Only a new receipt lets the client be chosen. Series NA lists Facturacion clients; any
        ' other series lists Remision clients.
        If VSINuevo = 1 Then
            funciones.cargar_combobox(cbcliente, "select (Nombres + ' ' +  CASE WHEN CCClientes.Apellidos IS NULL THEN '' ELSE CCClientes.Apellidos END) as Cliente,CodCliente from CCClientes where Tipo='" & If(RCSerieF = "NA", "Facturacion", "Remision") & "' order by Cliente", "Cliente", "CodCliente")
        End If
    End Sub

    Private Sub cbcliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbcliente.SelectedIndexChanged
        ' The empty-text guard skips the change raised while the list is loaded or cleared.
        If VSINuevo = 1 And cbcliente.Text <> "" Then
            ' Index 1 is the query's second column, CodCliente, which Pendientes then reads from
            ' txtcliente.
            txtcliente.Text = cbcliente.SelectedItem(1)
            Pendientes()
        End If
    End Sub

    ''' <summary>The document double-clicked goes to the detail of the payment, with its balance as the amount.</summary>
    Private Sub ListVFacturas_DoubleClick(sender As Object, e As EventArgs) Handles ListVFacturas.DoubleClick
        ' With no row selected, the double-click does nothing.
        If ListVFacturas.SelectedItems.Count > 0 Then
            cbfacturas.Text = ListVFacturas.SelectedItems(0).Text
            ' Subitem 1 is the Saldo that Pendientes listed, so the payment detail starts from the
            ' whole balance.
            txtmonto.Text = ListVFacturas.SelectedItems(0).SubItems(1).Text
            FrmReciboDPagos.txtmonto.Text = txtmonto.Text
            FrmReciboDPagos.Show()
        End If
    End Sub

    ''' <summary>
    ''' Adds the payment of document cbfacturas (balance txtmonto) typed in FrmReciboDPagos: VMCOtros
    ''' settles that much of it, of which VRDGI and VRALC are withheld and the rest is paid (Cuota).
    ''' </summary>
    Public Sub cobros()
        ' With a balance of 500, a VMCOtros of 500 gives VBalance 0, which takes Estado 4 and the
        ' VConceptoC text. A VMCOtros of 200 leaves 300, which takes Estado 5 and VConceptoA.
        ' Overpaying 600 gives -100, which still counts as settled.
        Dim VSaldo As Decimal = CDec(txtmonto.Text)
        Dim VBalance As Decimal = VSaldo - VMCOtros
        Agregar_Cobro(If(VBalance <= 0, VConceptoC, VConceptoA) & cbfacturas.Text, VSaldo, VBalance, If(VBalance <= 0, 4, 5), If(RCSerieF = "NA", "Facturacion", "Remision"))
    End Sub

    ''' <summary>Adds a payment that settles no pending document (no balance before or after).</summary>
    Public Sub cobros_Otros()
        ' These lines have a zero balance, Estado 0 and TipoDoc "Otros", so btguardar inserts them
        ' but updates no VTFactura row. They still carry cbfacturas.Text in column 1.
        Agregar_Cobro(txtconcepto.Text, 0, 0, 0, "Otros")
    End Sub

    Private Sub Agregar_Cobro(VDescripcion As String, VSaldo As Decimal, VBalance As Decimal, VEstado As Integer, VTipoDoc As String)
        ' The column order is date, document, description, Saldo, Cuota, RetDGI, RetALC, Balance,
        ' Estado, TipoDoc, SerieF, TC. btguardar reads these by position, so the order must stay
        ' in step with it.
        Dim item As New ListViewItem(dtpfecha.Value.ToShortDateString())
        ' Cuota is the amount settled less both withholdings. For example, settling 200 with 6 and
        ' 4 withheld gives a Cuota of 190.00.
        item.SubItems.AddRange({cbfacturas.Text, VDescripcion, Format(VSaldo, "0.00"), Format(VMCOtros - VRDGI - VRALC, "0.00"),
                                Format(VRDGI, "0.00"), Format(VRALC, "0.00"), Format(VBalance, "0.00"), CStr(VEstado), VTipoDoc, RCSerieF, ""})
        ListViewcobros.Items.Add(item)
        ' Trim drops the leading space when the concept was empty.
        txtconcepto.Text = Trim(txtconcepto.Text & " " & VDescripcion)
        ' The total is rebuilt from every line on each addition, summing column 4 (Cuota), not the
        ' amount settled.
        Montoc = 0
        For Each cobro As ListViewItem In ListViewcobros.Items
            Montoc = Montoc + CDec(cobro.SubItems(4).Text)
        Next
        txttotal.Text = Format(Montoc, " #,##0.00")
    End Sub

    ''' <summary>
    ''' Saves the receipt (CJReciboCobro) and its lines (CJDReciboCobro), and marks each document paid
    ''' as Cobrado (4) or Abonado (5).
    ''' </summary>
    Private Sub btguardar_Click(sender As Object, e As EventArgs) Handles btguardar.Click
        ' This local connection is separate from the shared Cnx that Pendientes uses.
        Dim Cnx As New SqlConnection(cn)
        Try
            ' The statements run one by one with no transaction. An exception stops at the failing
            ' statement, and the rows written before it stay.
            Cnx.Open()
            Dim Cmd As New SqlCommand("insert into CJReciboCobro(Serie,NoRecibo,Fecha,CodEntidad,Concepto,Moneda,TC,MontoMN,MontoUS,Banco,NoCheque,ChequeMN,ChequeUS,VueltoMN,VueltoUS,Caja,Cajero,Estado) " &
                                      "values (@Serie,@NoRecibo,CONVERT(DATETIME,@Fecha,103),@CodEntidad,@Concepto,@Moneda,@TC,@MontoMN,@MontoUS,@Banco,@NoCheque,@ChequeMN,@ChequeUS,@VueltoMN,@VueltoUS,@Caja,@Cajero,@Estado)", Cnx)
            Cmd.Parameters.AddWithValue("@Serie", RCSerie)
            Cmd.Parameters.AddWithValue("@NoRecibo", txtrecibo.Text)
            ' Style 103 reads the date as day/month/year, so dtpfecha's text must be in that
            ' order.
            Cmd.Parameters.AddWithValue("@Fecha", dtpfecha.Text)
            Cmd.Parameters.AddWithValue("@CodEntidad", txtcliente.Text)
            Cmd.Parameters.AddWithValue("@Concepto", txtconcepto.Text)
            Cmd.Parameters.AddWithValue("@Moneda", cbMoneda.Text)
            ' CObj gives both branches the type Object, so an empty TC is stored as NULL.
            Cmd.Parameters.AddWithValue("@TC", If(txtTC.Text = "", DBNull.Value, CObj(txtTC.Text)))
            Cmd.Parameters.AddWithValue("@MontoMN", txtmontomn.Text)
            Cmd.Parameters.AddWithValue("@MontoUS", txtmontous.Text)
            Cmd.Parameters.AddWithValue("@Banco", txtbanco.Text)
            Cmd.Parameters.AddWithValue("@NoCheque", txtnck.Text)
            Cmd.Parameters.AddWithValue("@ChequeMN", txtckmn.Text)
            Cmd.Parameters.AddWithValue("@ChequeUS", txtckus.Text)
            Cmd.Parameters.AddWithValue("@VueltoMN", txtvueltomn.Text)
            Cmd.Parameters.AddWithValue("@VueltoUS", txtvueltous.Text)
            Cmd.Parameters.AddWithValue("@Caja", txtcaja.Text)
            Cmd.Parameters.AddWithValue("@Cajero", txtcajero.Text)
            ' ANULADO is stored as 9; any other state is stored as 0.
            Cmd.Parameters.AddWithValue("@Estado", If(cbestados.Text = "ANULADO", 9, 0))
            Cmd.ExecuteNonQuery()
            ' Each line of ListViewcobros becomes one CJDReciboCobro row, read by the positions
            ' Agregar_Cobro set.
            For Each cobro As ListViewItem In ListViewcobros.Items
                Cmd = New SqlCommand("insert into CJDReciboCobro(Serie,NoRecibo,Fecha,Registro,Descripcion,Saldo,Cuota,RetDGI,RetALC,Balance,Estado,TipoDoc,SerieF,TC) " &
                                     "values (@Serie,@NoRecibo,CONVERT(DATETIME,@Fecha,103),@Registro,@Descripcion,@Saldo,@Cuota,@RetDGI,@RetALC,@Balance,@Estado,@TipoDoc,@SerieF,@TC)", Cnx)
                Cmd.Parameters.AddWithValue("@Serie", RCSerie)
                Cmd.Parameters.AddWithValue("@NoRecibo", txtrecibo.Text)
                ' The line date is ToShortDateString text, which is also converted with style 103.
                Cmd.Parameters.AddWithValue("@Fecha", cobro.Text)
                Cmd.Parameters.AddWithValue("@Registro", cobro.SubItems(1).Text)
                Cmd.Parameters.AddWithValue("@Descripcion", cobro.SubItems(2).Text)
                Cmd.Parameters.AddWithValue("@Saldo", cobro.SubItems(3).Text)
                Cmd.Parameters.AddWithValue("@Cuota", cobro.SubItems(4).Text)
                Cmd.Parameters.AddWithValue("@RetDGI", cobro.SubItems(5).Text)
                Cmd.Parameters.AddWithValue("@RetALC", cobro.SubItems(6).Text)
                Cmd.Parameters.AddWithValue("@Balance", cobro.SubItems(7).Text)
                Cmd.Parameters.AddWithValue("@Estado", cobro.SubItems(8).Text)
                Cmd.Parameters.AddWithValue("@TipoDoc", cobro.SubItems(9).Text)
                Cmd.Parameters.AddWithValue("@SerieF", cobro.SubItems(10).Text)
                ' Agregar_Cobro leaves subitem 11 empty, so its lines store a NULL TC.
                Cmd.Parameters.AddWithValue("@TC", If(cobro.SubItems(11).Text = "", DBNull.Value, CObj(cobro.SubItems(11).Text)))
                Cmd.ExecuteNonQuery()
                ' A document line sets the document's Estado to 4 or 5, matched by its number in
                ' column 1 and its series in column 10.
                If cobro.SubItems(9).Text <> "Otros" Then
                    Cmd = New SqlCommand("UPDATE VTFactura SET Estado = @Estado WHERE NoFactura = @NoFactura AND Serie = @Serie", Cnx)
                    Cmd.Parameters.AddWithValue("@Estado", cobro.SubItems(8).Text)
                    Cmd.Parameters.AddWithValue("@NoFactura", cobro.SubItems(1).Text)
                    Cmd.Parameters.AddWithValue("@Serie", cobro.SubItems(10).Text)
                    Cmd.ExecuteNonQuery()
                End If
            Next
            MsgBox("Recibo agregado satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
            ' The form closes only after every statement succeeds. On an error the message is
            ' shown, and the lines stay for another try, while Finally closes the connection
            ' either way.
            Me.Close()
        Catch ex As Exception
            MsgBox("query: " + vbCrLf + ex.Message)
        Finally
            Cnx.Close()
        End Try
    End Sub
End Class
