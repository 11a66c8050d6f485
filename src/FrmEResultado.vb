Imports System.Data
Imports system.data.sqlclient
Imports CrystalDecisions.CrystalReports.Engine
Public Class FrmEResultado

    Private Sub btnaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaceptar.Click
        Dim fech1, fech2 As String
        Dim Objtexto, txtempresa As TextObject
        'Cargar fechas**********
        fech1 = FormatDateTime(CDate(Me.DtpFinicio.Text), DateFormat.ShortDate)
        fech2 = FormatDateTime(CDate(Me.DtpFfin.Text), DateFormat.ShortDate)

        ' Dates are passed as text and SQL Server parses them with style 103 (dd/mm/yyyy), so the
        ' short date format here must put the day first. Both ends are inclusive, and balances are
        ' summed per account over the range.
        Dim queryString2 As String = "Select codclase,Nombre,CodGrupo,NombreG,CodCuenta,NombreC,sum(BalanceCta) as BalanceCta,tipo from EResultadosRang where(FechaAsiento >= CONVERT(DATETIME,@fech1, 103)) and (FechaAsiento <= CONVERT(DATETIME,@fech2, 103)) group by codclase,Nombre,CodGrupo,NombreG,CodCuenta,NombreC,tipo"
        Dim ad2 As New SqlDataAdapter(queryString2, conexion.Cnx)
        ad2.SelectCommand.Parameters.AddWithValue("@fech1", fech1)
        ad2.SelectCommand.Parameters.AddWithValue("@fech2", fech2)
        Dim ds2 As New DataSet()
        ' The table name must match the table the report is bound to.
        ad2.Fill(ds2, "EResultadosRang")

        'asignar parámetro
        Dim crystalr As New CREResultadosRang
        Objtexto = crystalr.ReportDefinition.ReportObjects("txtfechas")
        Objtexto.Text = "Del " + Me.DtpFinicio.Text + " al  " + Me.DtpFfin.Text

        txtempresa = crystalr.ReportDefinition.ReportObjects("txtempresa")
        txtempresa.Text = NEmpresa

        crystalr.SetDataSource(ds2)
        Mostrar_Reporte(CRVER, crystalr)
        CRVER.Zoom(90)
    End Sub

    Private Sub DtpFinicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpFinicio.ValueChanged

        ' A start date after the end date is rejected and reset to today, or to the end date when
        ' that lies in the past. Setting Value raises this event again. (Value, not Text: Mono's
        ' picker reads Text only in its own short format.)
        If CDate(DtpFinicio.Text) > CDate(DtpFfin.Text) Then
            MsgBox("Rango Invalido", MsgBoxStyle.Information, "LANVELIA")
            DtpFinicio.Value = If(DtpFfin.Value < Now, DtpFfin.Value, Now)
        End If

    End Sub

    Private Sub DtpFfin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpFfin.ValueChanged

        If CDate(DtpFinicio.Text) > CDate(DtpFfin.Text) Then
            MsgBox("Rango Invalido", MsgBoxStyle.Information, "LANVELIA")
            ' Today, or the start date when that lies ahead, as the start's check does.
            DtpFfin.Value = If(DtpFinicio.Value > Now, DtpFinicio.Value, Now)
        End If

    End Sub

    Private Sub btncancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancelar.Click
        Close()
    End Sub
End Class
