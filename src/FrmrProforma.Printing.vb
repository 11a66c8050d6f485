' Prints and edits a stored document from this form. Imprimir_FuenteAC loads the rows for the
' number in txtNProforma and the series in VImprSerie, and picks a Crystal report layout by
' series. It writes the total in words, sizes the Section3 objects to the number typed in
' txtTDescrip, then binds the data and shows it in CRV1. btnModificar_Click runs a permission
' check through verificar_Seguridad and opens the editing form for that series with the same
' number. Both sides of the check share VIDIRegistroVT: the caller loads it with an interface id
' and reads back the stored state, where 0 grants access.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmrProforma
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When checked, the OT and OV series print with their price-including layout variant; the
    ''' other series ignore this box.
    ''' </summary>
    Friend WithEvents ckbPrecio As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' In/out slot for verificar_Seguridad: it holds the interface id before the call and the
    ''' returned Estado after it (1 when no row is found or the query fails). Any caller must reload
    ''' it before each check.
    ''' </summary>
    Dim VIDIRegistroVT As Integer
    ''' <summary>
    ''' Interface id that btnModificar_Click checks first (20); it is copied into VIDIRegistroVT
    ''' because that field gets overwritten by the result.
    ''' </summary>
    Dim IDIRegistroVT As Integer
    ''' <summary>
    ''' Keeps the first permission result, so VIDIRegistroVT can be reused for the second,
    ''' per-series check on PR.
    ''' </summary>
    Dim VFrmEstadoVT As Integer

    ''' <summary>
    ''' Builds and displays the report for the current number and series. Series NA and PR get their
    ''' own layout, and OT and OV each get one of two layouts depending on ckbPrecio. Any other
    ''' series leaves the plain ReportDocument created first. All font changes are made before
    ''' SetDataSource and display.
    ''' </summary>
    Sub Imprimir_FuenteAC()
        Dim SQLString As String = ""
        ' Rows must match the number, the series and the fixed CTipo. If(VImprSerie, "") sends an
        ' empty string when no series is set, so only rows with an empty Serie would then match.
        SQLString = "Select * from VTIFactura where Registro = @Registro and Serie = @Serie and CTipo='Facturacion' "
        Dim da As New SqlDataAdapter(SQLString, Cnx)
        da.SelectCommand.Parameters.AddWithValue("@Registro", txtNProforma.Text)
        da.SelectCommand.Parameters.AddWithValue("@Serie", If(VImprSerie, ""))
        Dim ds As New DataSet
        da.Fill(ds, "VTIFactura")
        Dim Rpt As New ReportDocument

        ' Series to layout: NA gives CRFacturacionS and PR gives CRProformasS. OT gives
        ' CROTrabajoPrecio or CROTrabajo, and OV gives CROVendedoresPrecios or CROVendedores, with
        ' the price variant chosen while ckbPrecio is checked.
        If VImprSerie = "NA" Then
            Rpt = New CRFacturacionS
        ElseIf VImprSerie = "PR" Then
            Rpt = New CRProformasS
        ElseIf VImprSerie = "OT" Then
            If ckbPrecio.Checked Then
                Rpt = New CROTrabajoPrecio
            Else
                Rpt = New CROTrabajo
            End If
        ElseIf VImprSerie = "OV" Then
            If ckbPrecio.Checked Then
                Rpt = New CROVendedoresPrecios
            Else
                Rpt = New CROVendedores
            End If
        End If

        ' Total_Factura runs before VLTotalF is read for the amount-in-words text just below.
        Total_Factura()

        Dim Txt_MontoL As CrystalDecisions.CrystalReports.Engine.TextObject
        Txt_MontoL = Rpt.ReportDefinition.ReportObjects.Item("txtMontoL")
        ' The text is "SON:" followed by whatever monto_letras.Letras returns for VLTotalF.
        Txt_MontoL.Text = "SON:" & monto_letras.Letras(VLTotalF)
        ' Section3 holds every object resized below. Each one is checked by Kind before the cast,
        ' so an object of another kind under the same name is left alone.
        Dim cnsection3 As CrystalDecisions.CrystalReports.Engine.Section = Rpt.ReportDefinition.Sections("Section3")

        ' For NA, OV and OT, only NombreS1 is resized here; the PR branch below also decides which
        ' description object is hidden.
        If VImprSerie = "NA" Or VImprSerie = "OV" Or VImprSerie = "OT" Then
            If cnsection3.ReportObjects("NombreS1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                               = cnsection3.ReportObjects("NombreS1")

                Dim Formatofonoe As FieldFormat
                Formatofonoe = Foneditar.FieldFormat


                ' Size rule repeated in every block below: empty txtTDescrip keeps the font
                ' designed in the report. Otherwise the value becomes a Calibri size in points,
                ' e.g. "9" gives Calibri 9 regular applied to the object.
                If Not txtTDescrip.Text = "" Then
                    ' Comparing the text with 0 converts it to a number, so non-numeric text
                    ' raises InvalidCastException. "0" is rewritten as "1" in the textbox itself,
                    ' so every later block reads 1.
                    If txtTDescrip.Text = 0 Then
                        txtTDescrip.Text = 1
                    End If
                    ' The text is converted to Integer, so a decimal is rounded first. A negative
                    ' size passes the zero test and then makes New Font throw ArgumentException.
                    Dim MFSize As Integer = txtTDescrip.Text

                    ' Label1 carries the Font object handed to ApplyFont, so the label on the form
                    ' also takes the chosen size.
                    Label1.Font = New Font("Calibri",
                                            MFSize, FontStyle.Regular)
                    Foneditar.ApplyFont(Label1.Font)


                Else
                End If

            End If
        End If

        ' PR uses two description objects. ckbSPrecios decides which of DetallePr1 and NombreS1 is
        ' suppressed, and both get the same size.
        If VImprSerie = "PR" Then
            ' Checked: DetallePr1 is resized and hidden, and NombreS1 is resized and shown.
            If ckbSPrecios.Checked Then
                If cnsection3.ReportObjects("DetallePr1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                                   = cnsection3.ReportObjects("DetallePr1")
                    Dim Formatofonoe As FieldFormat
                    Formatofonoe = Foneditar.FieldFormat


                    If Not txtTDescrip.Text = "" Then
                        If txtTDescrip.Text = 0 Then
                            txtTDescrip.Text = 1
                        End If
                        Dim MFSize As Integer = txtTDescrip.Text
                        Label1.Font = New Font("Calibri",
                                                MFSize, FontStyle.Regular)
                        Foneditar.ApplyFont(Label1.Font)
                        ' Suppression is set only inside the non-empty branch, so with txtTDescrip
                        ' empty both DetallePr1 and NombreS1 stay visible.
                        Foneditar.ObjectFormat.EnableSuppress = True
                    Else
                    End If
                End If

                If cnsection3.ReportObjects("NombreS1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                                   = cnsection3.ReportObjects("NombreS1")
                    Dim Formatofonoe As FieldFormat
                    Formatofonoe = Foneditar.FieldFormat


                    If Not txtTDescrip.Text = "" Then
                        If txtTDescrip.Text = 0 Then
                            txtTDescrip.Text = 1
                        End If
                        Dim MFSize As Integer = txtTDescrip.Text
                        Label1.Font = New Font("Calibri",
                                                MFSize, FontStyle.Regular)
                        Foneditar.ApplyFont(Label1.Font)
                    Else
                    End If

                End If
            Else

                ' Unchecked: the roles swap, with DetallePr1 shown and NombreS1 resized and
                ' hidden.
                If cnsection3.ReportObjects("DetallePr1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                                   = cnsection3.ReportObjects("DetallePr1")
                    Dim Formatofonoe As FieldFormat
                    Formatofonoe = Foneditar.FieldFormat


                    If Not txtTDescrip.Text = "" Then
                        If txtTDescrip.Text = 0 Then
                            txtTDescrip.Text = 1
                        End If
                        Dim MFSize As Integer = txtTDescrip.Text
                        Label1.Font = New Font("Calibri",
                                                MFSize, FontStyle.Regular)
                        Foneditar.ApplyFont(Label1.Font)
                    Else
                    End If
                End If

                If cnsection3.ReportObjects("NombreS1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                                   = cnsection3.ReportObjects("NombreS1")
                    Dim Formatofonoe As FieldFormat
                    Formatofonoe = Foneditar.FieldFormat


                    If Not txtTDescrip.Text = "" Then
                        If txtTDescrip.Text = 0 Then
                            txtTDescrip.Text = 1
                        End If
                        Dim MFSize As Integer = txtTDescrip.Text
                        Label1.Font = New Font("Calibri",
                                                MFSize, FontStyle.Regular)
                        Foneditar.ApplyFont(Label1.Font)
                        Foneditar.ObjectFormat.EnableSuppress = True
                    Else
                    End If
                End If
            End If
        End If
        ' Looks up txtMontoL again through Section3 and gives it the same size as the detail text;
        ' its content was already filled in above.
        If cnsection3.ReportObjects("txtMontoL").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then
            Dim _Txt_MontoL As CrystalDecisions.CrystalReports.Engine.TextObject _
            = cnsection3.ReportObjects("txtMontoL")

            ''Formato de Comentario
            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                _Txt_MontoL.ApplyFont(Label1.Font)
            Else
            End If
        End If

        ''Comentarios

        If cnsection3.ReportObjects("text1").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then
            ' text1 here, and text2 and text3 below, only get their font changed; their text stays
            ' as designed in the layout.
            Dim _Txt_MontoL As CrystalDecisions.CrystalReports.Engine.TextObject _
            = cnsection3.ReportObjects("text1")

            ''Formato de Comentario
            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                _Txt_MontoL.ApplyFont(Label1.Font)
            Else
            End If
        End If
        ''Comentarios
        If cnsection3.ReportObjects("text2").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then
            Dim _Txt_MontoL As CrystalDecisions.CrystalReports.Engine.TextObject _
            = cnsection3.ReportObjects("text2")

            ''Formato de Comentario
            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                _Txt_MontoL.ApplyFont(Label1.Font)
            Else
            End If
        End If
        If cnsection3.ReportObjects("text3").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then
            Dim _Txt_MontoL As CrystalDecisions.CrystalReports.Engine.TextObject _
            = cnsection3.ReportObjects("text3")

            ''Formato de Comentario
            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize2 As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize2, FontStyle.Regular)
                _Txt_MontoL.ApplyFont(Label1.Font)
            Else
            End If
        End If

        ' The currency, subtotal, quantity, IVA and total fields all take the same size, so one
        ' value in txtTDescrip scales the whole detail and totals area together.
        If cnsection3.ReportObjects("VSMoneda1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("VSMoneda1")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If

        If cnsection3.ReportObjects("Subtotal1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("Subtotal1")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If
        If cnsection3.ReportObjects("Cantidad1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("Cantidad1")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If
        If cnsection3.ReportObjects("IVA1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("IVA1")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If
        If cnsection3.ReportObjects("Total1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("Total1")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If
        If cnsection3.ReportObjects("VSubTotal1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("VSubTotal1")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If

        If cnsection3.ReportObjects("VSMoneda2").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("VSMoneda2")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If
        If cnsection3.ReportObjects("VSMoneda3").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("VSMoneda3")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If
        If cnsection3.ReportObjects("VSMoneda4").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
            Dim Foneditar As CrystalDecisions.CrystalReports.Engine.FieldObject _
                           = cnsection3.ReportObjects("VSMoneda4")
            Dim Formatofonoe As FieldFormat
            Formatofonoe = Foneditar.FieldFormat


            If Not txtTDescrip.Text = "" Then
                If txtTDescrip.Text = 0 Then
                    txtTDescrip.Text = 1
                End If
                Dim MFSize As Integer = txtTDescrip.Text
                Label1.Font = New Font("Calibri",
                                        MFSize, FontStyle.Regular)
                Foneditar.ApplyFont(Label1.Font)
            Else
            End If

        End If

        ' The data is attached only after every layout change. Mostrar_Reporte then places the
        ' report in CRV1, and the viewer is set to 50% zoom.
        Rpt.SetDataSource(ds)
        Mostrar_Reporte(CRV1, Rpt)
        CRV1.Zoom(50)

    End Sub

    ''' <summary>
    ''' Opens the edit form for the current number after a permission check on interface 20. The
    ''' form used depends on VImprSerie, and for PR a second check on interface 21 chooses between
    ''' two forms.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        IDIRegistroVT = 20
        VIDIRegistroVT = IDIRegistroVT
        ' This call replaces the id 20 in VIDIRegistroVT with the user's Estado, which is then
        ' copied into VFrmEstadoVT.
        verificar_Seguridad()
        VFrmEstadoVT = VIDIRegistroVT
        ' Only 0 grants access; any other value, including the 1 set on a missing row or error,
        ' shows the restricted message.
        If VFrmEstadoVT = 0 Then
            FocusTxtFactura = 1
            ' OT and OV, which Imprimir_FuenteAC can print, have no branch here, so with access
            ' granted nothing opens for them.
            If VImprSerie = "NA" Then
                FrmFacturacion.MdiParent = MDIControl ''llamada del formulario

                FrmFacturacion.Show() 'Visualiza el formulario
                ' The number is trimmed and written into the target form only after it has been
                ' shown.
                FrmFacturacion.txtfactura.Text = Trim(txtNProforma.Text)
            ElseIf VImprSerie = "OD" Then
                FrmDigital.MdiParent = MDIControl ''llamada del formulario
                FrmDigital.Show() 'Visualiza el formulario
                FrmDigital.cbTipoRegistro.Text = "ODigital"
                FrmDigital.cbserie.Text = "OD"
                FrmDigital.txtfactura.Text = Trim(txtNProforma.Text)
            ElseIf VImprSerie = "OC" Then
                FrmDigital.MdiParent = MDIControl ''llamada del formulario
                FrmDigital.Show() 'Visualiza el formulario
                FrmDigital.cbTipoRegistro.Text = "OContado"
                FrmDigital.cbserie.Text = "OC"
                FrmDigital.txtfactura.Text = Trim(txtNProforma.Text)
            ElseIf VImprSerie = "PC" Then
                FrmDigital.MdiParent = MDIControl ''llamada del formulario
                FrmDigital.Show() 'Visualiza el formulario
                FrmDigital.cbTipoRegistro.Text = "PCredito"
                FrmDigital.cbserie.Text = "PC"
                FrmDigital.txtfactura.Text = Trim(txtNProforma.Text)
            ElseIf VImprSerie = "PR" Then
                ' VIDIRegistroVT must be reloaded with 21 because the first check overwrote it.
                ' For example, Estado 0 on interface 20 and 2 on interface 21 opens FrmProformasSC
                ' instead of FrmProformas.
                VIDIRegistroVT = 21
                verificar_Seguridad()
                If VIDIRegistroVT = 0 Then
                    FrmProformas.MdiParent = MDIControl ''llamada del formulario
                    FrmProformas.Show() 'Visualiza el formulario
                    FrmProformas.txtfactura.Text = Trim(txtNProforma.Text)
                Else
                    FrmProformasSC.MdiParent = MDIControl ''llamada del formulario

                    FrmProformasSC.Show() 'Visualiza el formulario
                    FrmProformasSC.txtfactura.Text = Trim(txtNProforma.Text)

                End If

            End If
        Else
            MsgBox("Acceso Restringido", MsgBoxStyle.Information, "LANVELIA")
        End If
    End Sub
    ''' <summary>
    ''' Reads the highest Estado stored for the current user and the interface id in VIDIRegistroVT,
    ''' and writes it back into VIDIRegistroVT. A missing result or any error gives 1.
    ''' </summary>
    Sub verificar_Seguridad()
        Dim Cmd As New SqlClient.SqlCommand(cn)
        Dim Cnx As New SqlClient.SqlConnection(cn)
        Try
            ' MAX takes the strictest state when a user has several rows for one interface, e.g.
            ' rows 0 and 1 give 1. With no rows, MAX returns NULL.
            Cmd = New SqlCommand("SELECT max(Estado) FROM STNivelSeguridad where IdUsuario = @IdUsuario and IdInterfazRegistro = @IdInterfazRegistro", Cnx)
            Cmd.Parameters.AddWithValue("@IdUsuario", Trim(IDUser))
            ' The interface id is sent as its string form, and the user id is trimmed first.
            Cmd.Parameters.AddWithValue("@IdInterfazRegistro", CStr(VIDIRegistroVT))
            Cmd.Connection.Open()
            ' A NULL result comes back as DBNull, whose ToString is empty, so the user gets 1.
            ' Otherwise the query runs again and its text is converted to Integer on assignment.
            If String.IsNullOrEmpty(Cmd.ExecuteScalar.ToString) Then
                VIDIRegistroVT = 1
            Else
                VIDIRegistroVT = Cmd.ExecuteScalar().ToString()
            End If
        Catch ex As Exception
            ' Any failure, such as connecting or converting, also leaves 1, and the error text is
            ' shown.
            VIDIRegistroVT = 1
            MsgBox("query: " & Chr(13) & Chr(10) & ex.Message)
        Finally
            ' Runs on both the success and the error path, so the connection is closed after every
            ' check.
            Cmd.Connection.Close()
        End Try

    End Sub

    Private Sub btsalir_Click(sender As Object, e As EventArgs) Handles btsalir.Click
        ' Closes only this form; edit forms opened from it stay open under their MDI parent.
        Me.Close()

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

End Class
