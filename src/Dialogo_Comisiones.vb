' Builds a commission report for one salesperson. The salesperson list is loaded from the
' employees table when the combo gains focus. The show button queries payments collected within
' the two picked dates and adds a Comision column equal to each payment times the entered
' percentage. It then fills a Crystal report with the result and displays it in the viewer.
' VMenuVentas chooses whether invoice rows or remission rows are reported.
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class Dialogo_Comisiones
    Private Sub Dialogo_Comisiones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cbvendedor_GotFocus(sender As Object, e As EventArgs) Handles cbvendedor.GotFocus
        ' The list is re-queried every time the combo gains focus. Only employees of type 1
        ' appear, showing the full name and using CodEmpleado as the value.
        Call cargar_combobox(cbvendedor, "select (Nombres  + ' ' +  Apellidos) as Vendedor,CodEmpleado,Comision from NMEmpleados where TipoEmpleado=1", "Vendedor", "CodEmpleado")
    End Sub

    Private Sub cbvendedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbvendedor.SelectedIndexChanged

    End Sub

    Private Sub btnmostrar_Click(sender As Object, e As EventArgs) Handles btnmostrar.Click

        Dim Ti As TextObject


        Dim sql As String = ""

        ' An empty percentage falls to the Else branch. Text that is not a number exits early.
        ' Both cases show the same message.
        If txtPorcentaje.Text <> "" Then

            Dim porcentaje As Decimal
            If Not Decimal.TryParse(txtPorcentaje.Text, porcentaje) Then
                MsgBox("Favor detallar porcentaje comisión", vbInformation, "SAIS")
                Exit Sub
            End If

            ' A value of 0 selects invoice payments from series NA. Any other value selects
            ' remissions from series RM or RMS.
            If VMenuVentas = 0 Then

                ' The percentage is divided by 100, so 5 becomes 0.05 and a payment of 1000 earns
                ' 50. Non-numeric text is rejected above.
                sql = "select FechaFactura,Serie,Registro,Vendedor,Cliente,MFactura,FechaCobro,NoRecibo,MontoCobro,MontoCobro * '" & porcentaje / 100 & "' as Comision, CodEmpleado,Tipo from Cobro_Comisiones where " &
                   "(FechaCobro >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and " &
                   "(FechaCobro <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) " &
                   "and Vendedor = @Vendedor" &
                   " and Serie = 'NA' and Tipo='Facturacion'"
            Else

                ' This query matches the one above except for the series and Tipo filter.
                sql = "select FechaFactura,Serie,Registro,Vendedor,Cliente,MFactura,FechaCobro,NoRecibo,MontoCobro,MontoCobro * '" & porcentaje / 100 & "' as Comision, CodEmpleado,Tipo from Cobro_Comisiones where " &
                  "(FechaCobro >= CONVERT(DATETIME,'" & DtpFinicio.Text & "', 103)) and " &
                  "(FechaCobro <= CONVERT(DATETIME,'" & DtpFfin.Text & "', 103)) " &
                  "and Vendedor = @Vendedor" &
                  " and (Serie = 'RM' or Serie = 'RMS') and Tipo='Remision'"

            End If

            Dim Da As New SqlDataAdapter(sql, Cnx)
            ' The filter compares against the combo's displayed full name, not CodEmpleado.
            Da.SelectCommand.Parameters.AddWithValue("@Vendedor", cbvendedor.Text)
            Dim Ds As New DataSet

            Da.Fill(Ds, "Cobro_Comisiones")

            Dim F As New CRCobrosResumen

            ' The date caption is written into the report's txtfechas object before the data
            ' source is attached.
            Ti = F.ReportDefinition.ReportObjects.Item("txtfechas")
            Ti.Text = "Del " & DtpFinicio.Text & " al  " & DtpFfin.Text

            F.SetDataSource(Ds)
            Mostrar_Reporte(CRV1, F)
            CRV1.Zoom(90)


        Else
            MsgBox("Favor detallar porcentaje comisión", vbInformation, "SAIS")
        End If
    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        ' Closing the dialog discards the report shown in the viewer.
        Me.Close()
    End Sub
End Class
