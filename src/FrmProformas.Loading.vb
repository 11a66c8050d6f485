Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.ReportSource

Partial Public Class FrmProformas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing deletes this number's VTCProduccion rows only while ISCERRAR is still 0 and no
    ''' existing document was reopened. Printing sets ISCERRAR to 1 before it closes the form, so
    ''' the saved costs are kept.
    ''' </summary>
    Private Sub FrmProformas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If ISCERRAR = 0 And VSiExistePR = "" Then
            Eliminar_CProduccion()
        End If
    End Sub

    Private Sub FrmProformas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CnxSql.State = ConnectionState.Open Then CnxSql.Close()
        dgvFacturacion.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        cbTipoRegistro.Text = "Proformas"
        cbserie.Text = "PR"
        Me.Text = "Nueva Proformas"
        ISCERRAR = 0
        ' Factura_Autonumerico fills IdFactAuto, which becomes the proposed number.
        Factura_Autonumerico()
        txtfactura.Text = IdFactAuto
        ' The detail query reads txtfactura and cbserie, so the number and serie above must be set
        ' before it is built.
        Consultas = "Select Serie,NoFactura,IdDetalle,CodProducto as Servicio,Cantidad,CodServicio as Item,NombreS as Descripción,Precio,CostoProm,Exento,IVA,IVAExento,IVANGrabado,SubTotal,FechaAlta,SOUser,Estado from VTDetalleFactura where NoFactura='" & txtfactura.Text & "' and Serie='" & cbserie.Text & "'"
        cbcliente.Text = ""
        cbproducto.Text = ""
        cbvendedor.Text = ""
        txtprecio1.Text = ""
        txtprecio2.Text = ""
        txtprecio3.Text = ""
        With dgvFacturacion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FloralWhite
            .DefaultCellStyle.BackColor = Color.Beige
            ' Grid rows come from bs, so deleting a line goes through bs and not through the grid.
            .DataSource = bs
        End With
        rejilla.Preparar_FilaNueva(dgvFacturacion)
        With dgvCProduccion
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.BackColor = Color.White
            .DataSource = bs2
        End With
        cargar_DataList()
        cargar_combobox(cbproducto, "select CodProducto,Nombre from CBServicios order by nombre", "Nombre", "Codproducto")
        dgvFacturacion.DefaultCellStyle.Font = New Font("Cambria", 12)
        ' Mono draws no text in a row lower than its font.
        dgvFacturacion.RowTemplate.Height = 30
        cbvendedor.Focus()
        ' Interface 53 is the row that verificar_Seguridad checks here. It must be set before that
        ' call.
        IDIRegistroVT = 53
        verificar_Seguridad()
        SiExiste_Proforma()
        ' Any non-zero state limits the form. That includes the 1 given for a missing security row
        ' or a failed check. In that case the salesperson list holds only VGVendedor and is
        ' locked, the number can't be edited, and some buttons and labels are hidden.
        If VFrmEstadoVT <> 0 Then
            cargar_combobox(cbvendedor, "select (Nombres  + ' '+ Apellidos) as Vendedor,CodEmpleado,Comision from NMEmpleados where CodEmpleado='" & Trim(VGVendedor) & "' and TipoEmpleado=1", "Vendedor", "CodEmpleado")
            cbvendedor.Focus()
            cbvendedor.Enabled = False
            txtfactura.Enabled = False
            btnCFact.Visible = False
            btnCOT.Visible = False
            btnCOV.Visible = False
            Label22.Visible = False
            Label34.Visible = False
            Label35.Visible = False
        Else
            cbvendedor.Enabled = True
            txtfactura.Enabled = True
        End If
    End Sub

End Class
