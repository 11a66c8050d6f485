' Builds and shows a trial-balance Crystal report for a date range, optionally divided by an
' exchange rate. Loading fills the period combo. Choosing a period fills both date pickers and
' clears the rate. Focusing the rate combo loads the rates for that period. On accept, the display
' mode, the level (Mayores or SubMayores) and whether a rate is present together pick one of four
' queries and one matching report class. The filled DataSet and three header texts are then handed
' to the viewer.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class Dialogo_BComprobacion

    Private Sub Dialogo_BComprobacion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The column order matters: CBPeriodo_SelectedIndexChanged reads index 2 and 3 as start
        ' and end dates, and cbtcambio_GotFocus reads index 0 as the period id.
        funciones.cargar_combobox(CBPeriodo, "select IdPeriodoContable,Nombre,FechaInicio,FechaFin from Combo_Periodos", "Nombre", "IdPeriodoContable")
    End Sub

    Private Sub btnaceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnaceptar.Click
        ' Nothing happens, with no message, while the end date is blank.
        If DtpFFin.Text <> "" Then

            Dim TextObjectE As TextObject
            Dim TextObjectF As TextObject
            Dim TextObjectc As TextObject
            Dim totr As String = ""
            ' Branch order matters: the rate branches come first, so a non-blank rate makes every
            ' amount divided by @tc. The net columns put the difference on one side only. For
            ' example, SDeudor 500 and SAcreedor 300 give SDeudor 200 and SAcreedor 0, while 300
            ' and 500 give 0 and 200; with @tc 2 these become 100.
            If (cbmostrar.SelectedItem = "Solo Saldos" Or cbmostrar.SelectedItem = "Sin Acumulados" Or cbmostrar.SelectedItem = "Con Acumulados") And cbtcambio.Text <> "" And cbtipo.Text = "Mayores" Then
                totr = "SELECT TOP (100) PERCENT case when SAnterior is not null then SAnterior/@tc else 0 end as SAnterior,CodCuenta, NombreC, (SUM(DebeC)/@tc) AS DebeC, (SUM(HaberC)/@tc) AS HaberC,  case when (SUM(SDeudor)-SUM(SAcreedor))>0 then ((SUM(SDeudor)-SUM(SAcreedor))/@tc)else 0 end AS SDeudor,case  when (SUM(SDeudor)-SUM(SAcreedor))>0 then 0 else ((-1*(SUM(SDeudor)-SUM(SAcreedor)))/@tc) end AS SAcreedor FROM dbo.CTBComprobacionP where (FechaAsiento >= CONVERT(DATETIME,@fi, 103))and (FechaAsiento <= CONVERT(DATETIME,@ff, 103)) GROUP BY CodCuenta, NombreC, SAnterior order by CodCuenta"
            ElseIf (cbmostrar.SelectedItem = "Solo Saldos" Or cbmostrar.SelectedItem = "Sin Acumulados" Or cbmostrar.SelectedItem = "Con Acumulados") And cbtcambio.Text <> "" And cbtipo.Text = "SubMayores" Then
                ' The same as the rate query above, but it reads the subaccount view and also
                ' groups by CodSubCuenta and NombreS.
                totr = "SELECT TOP (100) PERCENT case when SAnterior is not null then SAnterior/@tc else 0 end as SAnterior,CodCuenta, NombreC,CodSubCuenta, NombreS, (SUM(DebeS)/@tc) AS DebeS, (SUM(HaberS)/@tc) AS HaberS,  case when (SUM(SDeudor)-SUM(SAcreedor))>0 then ((SUM(SDeudor)-SUM(SAcreedor))/@tc)else 0 end AS SDeudor,case  when (SUM(SDeudor)-SUM(SAcreedor))>0 then 0 else ((-1*(SUM(SDeudor)-SUM(SAcreedor)))/@tc) end AS SAcreedor FROM dbo.CTBComprobacionPSM where (FechaAsiento >= CONVERT(DATETIME,@fi, 103))and (FechaAsiento <= CONVERT(DATETIME,@ff, 103)) GROUP BY CodCuenta, NombreC,CodSubCuenta, NombreS, SAnterior order by CodCuenta"

            ElseIf (cbmostrar.SelectedItem = "Solo Saldos" Or cbmostrar.SelectedItem = "Sin Acumulados" Or cbmostrar.SelectedItem = "Con Acumulados") And cbtipo.Text = "SubMayores" Then
                ' These two rate-free queries never reference @tc, so the unused parameter added
                ' below does not affect them.
                totr = "SELECT TOP (100) PERCENT case when SAnterior is not null then SAnterior else 0 end as SAnterior,CodCuenta, NombreC,CodSubCuenta, NombreS, SUM(DebeS) AS DebeS, SUM(HaberS) AS HaberS,  case when (SUM(SDeudor)-SUM(SAcreedor))>0 then SUM(SDeudor)-SUM(SAcreedor)else 0 end AS SDeudor,case  when (SUM(SDeudor)-SUM(SAcreedor))>0 then 0 else -1*(SUM(SDeudor)-SUM(SAcreedor))end AS SAcreedor FROM dbo.CTBComprobacionPSM where (FechaAsiento >= CONVERT(DATETIME,@fi, 103))and (FechaAsiento <= CONVERT(DATETIME,@ff, 103)) GROUP BY CodCuenta, NombreC,CodSubCuenta, NombreS, SAnterior order by CodCuenta"
            ElseIf (cbmostrar.SelectedItem = "Solo Saldos" Or cbmostrar.SelectedItem = "Sin Acumulados" Or cbmostrar.SelectedItem = "Con Acumulados") And cbtipo.Text = "Mayores" Then
                totr = "SELECT TOP (100) PERCENT case when SAnterior is not null then SAnterior else 0 end as SAnterior,CodCuenta, NombreC, SUM(DebeC) AS DebeC, SUM(HaberC) AS HaberC,  case when (SUM(SDeudor)-SUM(SAcreedor))>0 then SUM(SDeudor)-SUM(SAcreedor)else 0 end AS SDeudor,case  when (SUM(SDeudor)-SUM(SAcreedor))>0 then 0 else -1*(SUM(SDeudor)-SUM(SAcreedor))end AS SAcreedor FROM dbo.CTBComprobacionP where (FechaAsiento >= CONVERT(DATETIME,@fi, 103))and (FechaAsiento <= CONVERT(DATETIME,@ff, 103)) GROUP BY CodCuenta, NombreC, SAnterior order by CodCuenta"
            End If
            ' An unrecognised display mode or level leaves the query empty, so the report is
            ' skipped.
            If totr = "" Then
                Exit Sub
            End If
            Dim dat As New SqlDataAdapter(totr, conexion.Cnx)
            dat.SelectCommand.Parameters.AddWithValue("@tc", cbtcambio.Text)
            ' Dates are sent as text and converted in SQL with style 103, so the picker text must
            ' be in dd/mm/yyyy form.
            dat.SelectCommand.Parameters.AddWithValue("@fi", DtpFInicio.Text)
            dat.SelectCommand.Parameters.AddWithValue("@ff", DtpFFin.Text)
            Dim Ds As New DataSet
            ' The DataSet table takes the name of the view that the chosen query reads.
            If cbtipo.Text = "Mayores" Then
                dat.Fill(Ds, "CTBComprobacionP")
            Else
                dat.Fill(Ds, "CTBComprobacionPSM")
            End If


            Dim reporteE As New ReportDocument
            ' The SubMayores reports ignore the rate, so one report class per mode serves both the
            ' converted and plain queries; only Mayores has separate rate variants.
            If cbmostrar.SelectedItem = "Con Acumulados" And cbtipo.Text = "SubMayores" Then
                reporteE = New CRBComprobacionSMC
            ElseIf cbmostrar.SelectedItem = "Sin Acumulados" And cbtipo.Text = "SubMayores" Then
                reporteE = New CRBComprobacionSMCSSA
            ElseIf cbmostrar.SelectedItem = "Solo Saldos" And cbtipo.Text = "SubMayores" Then
                reporteE = New CRBComprobacionSMCSS
            ElseIf cbmostrar.SelectedItem = "Con Acumulados" And cbtcambio.Text <> "" And cbtipo.Text = "Mayores" Then
                reporteE = New CRBComprobacionTC
            ElseIf cbmostrar.SelectedItem = "Sin Acumulados" And cbtcambio.Text <> "" And cbtipo.Text = "Mayores" Then
                reporteE = New CRBComprobacionSSATC
            ElseIf cbmostrar.SelectedItem = "Solo Saldos" And cbtcambio.Text <> "" And cbtipo.Text = "Mayores" Then
                reporteE = New CRBComprobacionSSTC

            ElseIf cbmostrar.SelectedItem = "Con Acumulados" And cbtipo.Text = "Mayores" Then
                reporteE = New CRBComprobacion
            ElseIf cbmostrar.SelectedItem = "Sin Acumulados" And cbtipo.Text = "Mayores" Then
                reporteE = New CRBComprobacionSSA
            ElseIf cbmostrar.SelectedItem = "Solo Saldos" And cbtipo.Text = "Mayores" Then
                reporteE = New CRBComprobacionSS

            End If

            ' Whichever report class was chosen must contain text objects named txtempresa,
            ' txtfecha and txttcambio, because they are looked up by name.
            TextObjectE = reporteE.ReportDefinition.ReportObjects.Item("txtempresa")
            TextObjectE.Text = conexion.NEmpresa
            TextObjectF = reporteE.ReportDefinition.ReportObjects.Item("txtfecha")
            ' The header reads as the start date, then " Al ", then the end date, exactly as shown
            ' in the pickers.
            TextObjectF.Text = DtpFInicio.Text + " Al " + DtpFFin.Text
            TextObjectc = reporteE.ReportDefinition.ReportObjects.Item("txttcambio")


            ' The rate is printed as typed and is blank when no rate was chosen.
            TextObjectc.Text = cbtcambio.Text


            reporteE.SetDataSource(Ds)
            ' The viewer is shown the report and then zoomed to 90 percent.
            Mostrar_Reporte(CRVMCtas, reporteE)
            CRVMCtas.Zoom(90)

        End If
    End Sub

    Private Sub btncancelar_Click(sender As System.Object, e As System.EventArgs) Handles btncancelar.Click
        Me.Close()

    End Sub


    Private Sub CBPeriodo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CBPeriodo.SelectedIndexChanged
        ' Items 2 and 3 are FechaInicio and FechaFin from the period query. Clearing the rate
        ' makes sure a rate from the previous period is not applied to the new range.
        DtpFInicio.Text = CBPeriodo.SelectedItem(2)
        DtpFFin.Text = CBPeriodo.SelectedItem(3)
        cbtcambio.Text = ""


    End Sub

    Private Sub cbtcambio_GotFocus(sender As System.Object, e As System.EventArgs) Handles cbtcambio.GotFocus
        ' The rate list is rebuilt on every focus, limited to the selected period's id (item 0).
        ' It shows TC, which is the text later sent as @tc.
        funciones.cargar_combobox(cbtcambio, "select IdPeriodoContable,TC,FechaDia from CTTCambio where IdPeriodoContable ='" & CBPeriodo.SelectedItem(0) & "'", "TC", "IdPeriodoContable")
    End Sub

    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

End Class
