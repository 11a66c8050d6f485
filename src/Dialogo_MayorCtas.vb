' Lets the user pick a group, then an account, and shows a CTMayorCta report for that account.
' Load fills cbGrupo with groups whose Estado is 0. Picking a group clears the account fields.
' Each time cbCuenta gets focus, it is reloaded, filtered by the group box's text. Accept queries
' by the account text and binds the rows to a CRMayorCtas report in CRVMCtas.
Imports System.Data
Imports System.Data.SqlClient
Public Class Dialogo_MayorCtas

    Private Sub Dialogo_MayorCtas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        funciones.cargar_combobox(cbGrupo, "select Nombre,CodGrupo from CTGruposCtas where Estado=0", "CodGrupo", "Nombre")
        ' No group chosen, by index: Mono keeps index 0 for an empty Text, and choosing the first group
        ' then raised no change.
        cbGrupo.SelectedIndex = -1
        txtcuenta.Text = ""
    End Sub
    Private Sub cbCuenta_GotFocus(sender As Object, e As System.EventArgs) Handles cbCuenta.GotFocus
        ' The account list is rebuilt on every focus so it follows the group chosen last. Doubling
        ' quotes keeps an apostrophe inside the SQL string literal.
        funciones.cargar_combobox(cbCuenta, "select Nombre,CodCuenta from CTCuentas where Estado=0 and CodGrupo ='" & cbGrupo.Text.Replace("'", "''") & "'", "CodCuenta", "Nombre")
    End Sub
    Private Sub cbCuenta_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbCuenta.SelectedIndexChanged
        ' Copies the first field of the chosen item into txtcuenta.
        Me.txtcuenta.Text = cbCuenta.SelectedItem(0)
    End Sub
    Private Sub btnaceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnaceptar.Click
        If cbCuenta.Text <> "" Then
            Dim minico = "Select * from CTMayorCta where CodCuenta = @CodCuenta"
            Dim da As New System.Data.SqlClient.SqlDataAdapter(minico, Cnx)
            ' Trim drops outer blanks so padded text still matches the code.
            da.SelectCommand.Parameters.AddWithValue("@CodCuenta", Trim(cbCuenta.Text))
            ' Create and fill a DataSet.
            Dim ds As New DataSet
            da.Fill(ds, "CTMayorCta")
            Dim crReporte As New CRMayorCtas
            crReporte.SetDataSource(ds)
            Mostrar_Reporte(CRVMCtas, crReporte)
            CRVMCtas.Zoom(Convert.ToInt32(80))
        Else 
            MsgBox("Favor seleccione la cuenta", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub
    Private Sub cbGrupo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbGrupo.SelectedIndexChanged
        ' Clearing before the Nothing check leaves both fields empty when the selection is reset
        ' to -1, as Load does.
        cbCuenta.Text = ""
        txtcuenta.Text = ""
        If cbGrupo.SelectedItem Is Nothing Then Exit Sub
        Me.txtcuenta.Text = cbGrupo.SelectedItem(0)
    End Sub
    Private Sub btncancelar_Click(sender As System.Object, e As System.EventArgs) Handles btncancelar.Click
        Close()
    End Sub

    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
