' Shows every row of the CCuentas table in a Crystal Reports viewer, building the report when the
' form loads and again whenever the viewer asks to refresh. The query result goes into a DataSet
' table named CCuentas, which is bound to the one report instance the form keeps. The report's
' txtempresa text object is set to conexion.NEmpresa. The buttons open other forms or close this
' one.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Public Class FrmCCuentas

    Private CrReport As New CRCCuentas

    Private Sub FrmCCuentas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Cargar_Informe()
    End Sub
    Sub Cargar_Informe()

        Dim Conn As New SqlConnection("server='" & conexion.servidor & "';uid=sa;pwd='" & conexion.aispass & "';database='" & conexion.aisdb & "'")
        Dim Cons As String = "Select * from CCuentas"
        Dim DA As New SqlDataAdapter(Cons, Conn)
        Dim DS As New DataSet
        Dim RTitulos As TextObject

        ' Fill opens the closed connection and closes it again on its own, so Conn is never opened
        ' here.
        DA.Fill(DS, "CCuentas")

        RTitulos = CrReport.ReportDefinition.ReportObjects("txtempresa")
        RTitulos.Text = conexion.NEmpresa
        CrReport.SetDataSource(DS)

        CRVCCuentas.ReportSource = CrReport
    End Sub

    Private Sub CRVCCuentas_ReportRefresh(source As System.Object, e As CrystalDecisions.Windows.Forms.ViewerEventArgs) Handles CRVCCuentas.ReportRefresh
        ' Runs the query again and rebinds the report, so a refresh shows the current rows instead
        ' of the earlier DataSet.
        Cargar_Informe()
    End Sub

    Private Sub btnClase_Click(sender As System.Object, e As System.EventArgs) Handles btnClase.Click

        FrmRCClase.Show()
    End Sub

    Private Sub cmdNSCuentas_Click(sender As System.Object, e As System.EventArgs) Handles cmdNSCuentas.Click
        FrmRSCuentas.Show()
    End Sub

    Private Sub cmdNCuentas_Click(sender As System.Object, e As System.EventArgs) Handles cmdNCuentas.Click
        FrmRCCuentas.Show()
    End Sub

    Private Sub cmdNGrupo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNGrupo.Click
        FrmRCGrupos.Show()
    End Sub

    Private Sub btsalir_Click(sender As System.Object, e As System.EventArgs) Handles btsalir.Click
        Me.Close()
    End Sub
End Class
