' Shows a report of the CTLibroDiario rows whose FechaAsiento falls between the two date pickers.
' On accept, the picker texts are passed as query parameters, the rows fill a DataSet, and the
' DataSet becomes the data source of a CRLibroDiario report. That report is handed to
' Mostrar_Reporte together with the CRVMCtas viewer, which is then zoomed to 80.
Imports System.Data
Imports System.Data.SqlClient
Public Class Dialogo_LibroDiario

    Private Sub Dialogo_LibroDiario_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnaceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnaceptar.Click
        If DtpFinicio.Text <> "" Then
            ' Both bounds are inclusive, and style 103 makes SQL Server read each text day first.
            Dim minico = "Select * from CTLibroDiario where(FechaAsiento >= CONVERT(DATETIME, @FechaInicio, 103)) and (FechaAsiento <= CONVERT(DATETIME, @FechaFin, 103)) "
            Dim da As New System.Data.SqlClient.SqlDataAdapter(minico, Cnx)
            da.SelectCommand.Parameters.AddWithValue("@FechaInicio", DtpFinicio.Text)
            da.SelectCommand.Parameters.AddWithValue("@FechaFin", DtpFfin.Text)
            ' Create and fill a DataSet.
            Dim ds As New DataSet
            da.Fill(ds, "CTLibroDiario")
            Dim crReporte As New CRLibroDiario
            crReporte.SetDataSource(ds)
            Mostrar_Reporte(CRVMCtas, crReporte)
            CRVMCtas.Zoom(Convert.ToInt32(80))
        End If
    End Sub

    Private Sub btncancelar_Click(sender As System.Object, e As System.EventArgs) Handles btncancelar.Click
        Close()
    End Sub
End Class
