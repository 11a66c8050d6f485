' Edits the company data held in table STEmpresa. On load, Cargar_Empresa reads the table, binds
' the text boxes to the first row and records in FrmEstadoEmpresa whether a row exists. The save
' button then either updates that row by its IdEmpresa or inserts a new row, and closes the form
' either way. After an update, choosing OK in the message box exits the whole application.
Imports System.Data.SqlClient

Public Class FrmREmpresa

    Dim FrmEstadoEmpresa As Integer = 0

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        ' Only the company name is required. Empty phone, fax, web, email, address and RUC boxes
        ' are saved as empty strings.
        If txtEmpresa.Text <> "" Then
            ' FrmEstadoEmpresa chooses the action: Cargar_Empresa sets it to 1 when a row was
            ' loaded, so the record is updated; otherwise a new one is inserted.
            If FrmEstadoEmpresa = 1 Then
                Dim opc As String
                Dim cms As New SqlCommand(cn)
                Dim cnxDatos As New SqlConnection(cn)
                Try
                    cms = New SqlCommand("UPDATE STEmpresa SET Nombre= @Nombre,Telefono= @Telefono,Fax= @Fax,Web= @Web,Email= @Email,Direccion= @Direccion,NoRuc= @NoRuc WHERE IdEmpresa = @IdEmpresa", cnxDatos)
                    cms.Parameters.AddWithValue("@Nombre", txtEmpresa.Text)
                    cms.Parameters.AddWithValue("@Telefono", txttelefono.Text)
                    cms.Parameters.AddWithValue("@Fax", txtfax.Text)
                    cms.Parameters.AddWithValue("@Web", txtweb.Text)
                    cms.Parameters.AddWithValue("@Email", txtemail.Text)
                    cms.Parameters.AddWithValue("@Direccion", txtdireccion.Text)
                    cms.Parameters.AddWithValue("@NoRuc", txtruc.Text)
                    ' The id comes from the hidden or bound txtidempresa box. It is trimmed so
                    ' stray spaces from the bound value still match the key.
                    cms.Parameters.AddWithValue("@IdEmpresa", Trim(txtidempresa.Text))
                    cms.Connection.Open()
                    cms.ExecuteNonQuery()
                    ' MsgBox returns a MsgBoxResult where OK is 1 and Cancel is 2. Stored in a
                    ' String, "1" still compares equal to 1 through Visual Basic conversion, so
                    ' only OK exits.
                    opc = MsgBox("Datos modificados satisfactoriamente,Reinicio obligatorio ", MsgBoxStyle.OkCancel, "LANVELIA")
                    If opc = 1 Then
                        Application.Exit()
                    End If
                Catch ex As Exception
                    MsgBox("query: " & vbNewLine & ex.Message)

                Finally
                    ' The connection is closed even when Open or the update threw, after the error
                    ' message was shown.
                    cms.Connection.Close()
                End Try
            Else
                Dim cms As New SqlCommand(cn)
                Dim cnxDatos As New SqlConnection(cn)
                Try
                    ' IdEmpresa is not supplied, so the key comes from the database.
                    cms = New SqlCommand("insert into STEmpresa(Nombre,Telefono,Fax,email,web,Direccion,NoRuc) values  (@Nombre,@Telefono,@Fax,@Email,@Web,@Direccion,@NoRuc)", cnxDatos)
                    cms.Parameters.AddWithValue("@Nombre", txtEmpresa.Text)
                    cms.Parameters.AddWithValue("@Telefono", txttelefono.Text)
                    cms.Parameters.AddWithValue("@Fax", txtfax.Text)
                    cms.Parameters.AddWithValue("@Email", txtemail.Text)
                    cms.Parameters.AddWithValue("@Web", txtweb.Text)
                    cms.Parameters.AddWithValue("@Direccion", txtdireccion.Text)
                    cms.Parameters.AddWithValue("@NoRuc", txtruc.Text)
                    cms.Connection.Open()
                    cms.ExecuteNonQuery()
                    MsgBox("Empresa agregada satisfactoriamente", MsgBoxStyle.OkOnly, "LANVELIA")
                Catch ex As Exception
                    MsgBox("query: " & vbNewLine & ex.Message)

                Finally
                    cms.Connection.Close()
                End Try
            End If
            ' This runs whether or not the query succeeded, so the form closes after an error
            ' message too.
            FrmEstadoEmpresa = 0
            Me.Close()
        Else
            MsgBox("Favor revisar campos requeridos")
        End If
    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        ' A State of 1 is ConnectionState.Open, so the shared connection is closed only if it was
        ' left open.
        If CnxSql.State = 1 Then
            CnxSql.Close()
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub FrmREmpresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cargar_Empresa()
    End Sub

    Sub Cargar_Empresa()
        Dim Sql1 As String = "Select * from STEmpresa"
        Dim da1 As New SqlDataAdapter(Sql1, Cnx)
        Dim ds1 As New DataSet
        Dim dt1 As New DataTable

        ' The same query runs twice. ds1 feeds the bindings and dt1 is used only to count rows.
        da1.Fill(ds1, "STEmpresa")
        da1.Fill(dt1)
        If dt1.Rows.Count > 0 Then
            ' Binding to the "STEmpresa.Nombre" path shows the current row of that table, which is
            ' the first row returned. Any later rows are not shown. Adding these bindings a second
            ' time on the same boxes would throw, so this runs only once, from Load.
            txtEmpresa.DataBindings.Add("text", ds1, "STEmpresa.Nombre")
            txtdireccion.DataBindings.Add("text", ds1, "STEmpresa.Direccion")
            txtruc.DataBindings.Add("text", ds1, "STEmpresa.NoRuc")
            txttelefono.DataBindings.Add("text", ds1, "STEmpresa.Telefono")
            txtfax.DataBindings.Add("text", ds1, "STEmpresa.Fax")
            txtemail.DataBindings.Add("text", ds1, "STEmpresa.Email")
            txtweb.DataBindings.Add("text", ds1, "STEmpresa.Web")
            txtidempresa.DataBindings.Add("text", ds1, "STEmpresa.IdEmpresa")
            FrmEstadoEmpresa = 1
        Else
            FrmEstadoEmpresa = 0
            ' With an empty table, the id box shows 1. The insert path does not read this value.
            txtidempresa.Text = 1
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
