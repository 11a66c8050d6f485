' Builds a proforma report with Crystal Reports and shows it in the form's viewer when the PDF
' button is clicked. The handler runs the same invoice query twice into two DataSets, one for the
' main report and one for its first subreport. It calls Total_Factura and Buscar_TC before the
' amount-in-words text is built from VLTotalF. It then resizes the fonts of named objects in the
' subreport's detail section and in the main report's Section2, using the point sizes typed in
' txtTDescrip and TxtTCliente. Data is bound last, and the report goes to Mostrar_Reporte.
Imports System.Data.SqlClient

Partial Public Class FrmrProforma
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler for btnPDFST, despite its name. Everything depends on txtTDescrip holding a
    ''' number: it is read with CDbl and CInt many times below, so text that is not numeric raises a
    ''' cast exception partway through formatting.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDFST.Click


        ' This checks only for an empty box, so whitespace or other text passes. An empty box
        ' skips the query and the report entirely and goes to the message at the end.
        If txtTDescrip.Text <> "" Then


            Dim Dts As String = ""
            ' Both query strings are identical. Each adapter gets its own string and parameters so
            ' that each can fill its own DataSet independently.
            Dts = "Select * from VTIFactura where Registro = @Registro and Serie = @Serie and CTipo='Facturacion' "
            Dim SqlD As String = ""
            SqlD = "Select * from VTIFactura where Registro = @Registro and Serie = @Serie and CTipo='Facturacion' "
            ' Creamos el dataAdapter y usamos el comando sql y la conexión que habíamos creado.
            Dim Da As New SqlDataAdapter(Dts, Cnx)
            ' The proforma number is passed as the text of txtNProforma, unconverted.
            ' Concatenating VImprSerie with an empty string turns a Nothing series into an empty
            ' string instead of a null parameter value.
            Da.SelectCommand.Parameters.AddWithValue("@Registro", txtNProforma.Text)
            Da.SelectCommand.Parameters.AddWithValue("@Serie", "" & VImprSerie)
            Dim Ds1 As New SqlDataAdapter(SqlD, Cnx)
            ' The second adapter needs its own parameter set because SqlParameter objects cannot
            ' be shared between two commands.
            Ds1.SelectCommand.Parameters.AddWithValue("@Registro", txtNProforma.Text)
            Ds1.SelectCommand.Parameters.AddWithValue("@Serie", "" & VImprSerie)
            Dim Dfa As New DataSet
            Dim Dfv As New DataSet


            ' Llenamos el dataAdapter utilizando el comando Fill
            Da.Fill(Dfa, "VTIFactura")
            ' Dfv gets its own copy of the rows because the subreport is given a separate data
            ' source at the end. Fill opens Cnx if it is closed and closes it again afterwards.
            Ds1.Fill(Dfv, "VTIFactura")

            Dim rpt As New CRProformasSPDFSSELLO
            Dim Seccion As CrystalDecisions.CrystalReports.Engine.Section
            Dim Seccion1 As CrystalDecisions.CrystalReports.Engine.Section
            Dim txtobj As CrystalDecisions.CrystalReports.Engine.TextObject
            Dim Fieldobj As CrystalDecisions.CrystalReports.Engine.FieldObject
            Dim Fieldf As CrystalDecisions.CrystalReports.Engine.FieldFormat
            ' Called before VLTotalF is read on the amount-in-words line below.
            Total_Factura()
            Buscar_TC()
            ' Every object looked up through Seccion up to the Section2 step belongs to the first
            ' subreport's DetailSection1, not to the main report.
            Seccion = rpt.Subreports(0).ReportDefinition.Sections("DetailSection1")
            ' txtMontoL is found here through the whole subreport definition, and its text becomes
            ' "SON:" followed by what Letras returns for VLTotalF. It is looked up again later
            ' through Seccion to set its font, so it has to sit in DetailSection1.
            Dim txtMontoL = CType(rpt.Subreports(0).ReportDefinition.ReportObjects("txtMontoL"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtMontoL.Text = "SON:" & Letras(VLTotalF)
            ' Only series "PR" chooses between DetallePr1 and NombreS1. For any other series,
            ' neither object is resized or suppressed.
            If VImprSerie = "PR" Then
                ' When the box is checked, DetallePr1 is resized and hidden, and NombreS1 is
                ' resized and left as the report defines it. When it is unchecked, the roles are
                ' swapped, so in either state one of the two is suppressed.
                If ckbSPrecios.Checked = True Then
                    'Hacemos referencia al objeto y lo convertimos
                    If Seccion.ReportObjects("DetallePr1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                        ' The Kind test just above keeps this cast from failing. An object of
                        ' another kind is skipped and keeps its designed font.
                        Fieldobj = CType(Seccion.ReportObjects("DetallePr1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                        Fieldf = Fieldobj.FieldFormat
                        If txtTDescrip.Text <> "" Then

                            ' A size of zero is replaced by 1 because System.Drawing.Font rejects
                            ' a size of 0. For example, "0" or "0.0" becomes "1" and is written
                            ' back into the box.
                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If

                            ' CInt rounds halves to even, so "9.5" gives 10 and "8.5" gives 8. The
                            ' Font constructor uses this value as points.
                            Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                            ' Label1 serves as a carrier for the font. Its Font is replaced on
                            ' each block, and it ends up holding the last font applied.
                            Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                            Fieldobj.ApplyFont(Label1.Font)
                            ' Setting suppression at run time hides DetallePr1 in this rendering
                            ' whatever its design-time setting.
                            Fieldobj.ObjectFormat.EnableSuppress = True
                        Else
                        End If

                    End If

                    If Seccion.ReportObjects("NombreS1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                        ' Checked branch: NombreS1 gets the same size but is not suppressed here,
                        ' so it stays visible unless the report design hides it.
                        Fieldobj = CType(Seccion.ReportObjects("NombreS1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                        Fieldf = Fieldobj.FieldFormat
                        If txtTDescrip.Text <> "" Then

                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If

                            Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                            Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                            Fieldobj.ApplyFont(Label1.Font)

                        Else
                        End If

                    End If
                Else

                    'DESCRIPCION
                    If Seccion.ReportObjects("DetallePr1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                        ' Unchecked branch: DetallePr1 is resized and not suppressed here.
                        Fieldobj = CType(Seccion.ReportObjects("DetallePr1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                        Fieldf = Fieldobj.FieldFormat
                        If txtTDescrip.Text <> "" Then

                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If

                            Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                            Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                            Fieldobj.ApplyFont(Label1.Font)
                        Else
                        End If

                    End If

                    If Seccion.ReportObjects("NombreS1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                        Fieldobj = CType(Seccion.ReportObjects("NombreS1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                        Fieldf = Fieldobj.FieldFormat
                        If txtTDescrip.Text <> "" Then

                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If

                            Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                            Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                            Fieldobj.ApplyFont(Label1.Font)
                            ' Unchecked branch: NombreS1 is hidden, the opposite of the checked
                            ' branch.
                            Fieldobj.ObjectFormat.EnableSuppress = True
                        Else
                        End If

                    End If
                End If
            End If

            ' Hacemos referencia al objeto y convertimos
            If Seccion.ReportObjects("txtMontoL").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then

                ' This only changes the font of the amount-in-words text. Its content was already
                ' set from Letras before this point.
                txtobj = CType(Seccion.ReportObjects("txtMontoL"), CrystalDecisions.CrystalReports.Engine.TextObject)
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    txtobj.ApplyFont(Label1.Font)
                Else
                End If


            End If
            If Seccion.ReportObjects("text1").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then

                ' text1, text2 and text3 follow the same pattern: a TextObject check, a cast, zero
                ' taken as 1, and a regular Calibri font applied.
                txtobj = CType(Seccion.ReportObjects("text1"), CrystalDecisions.CrystalReports.Engine.TextObject)
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    txtobj.ApplyFont(Label1.Font)
                Else
                End If


            End If
            If Seccion.ReportObjects("text2").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then

                txtobj = CType(Seccion.ReportObjects("text2"), CrystalDecisions.CrystalReports.Engine.TextObject)
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    txtobj.ApplyFont(Label1.Font)
                Else
                End If


            End If
            If Seccion.ReportObjects("text3").Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then


                txtobj = CType(Seccion.ReportObjects("text3"), CrystalDecisions.CrystalReports.Engine.TextObject)
                Dim NumeroF1 As Integer = CInt(txtTDescrip.Text)
                Label1.Font = New Font("Calibri", NumeroF1)
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    txtobj.ApplyFont(Label1.Font)
                Else
                End If


            End If


            ' Hacemos referencia al objeto y convertimos
            If Seccion.ReportObjects("VSMoneda1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                ' From here to Section2, each listed detail field (VSMoneda1, Subtotal1,
                ' Cantidad1, precio1, IVA1, Total1, VSubTotal1 and VSMoneda2 to VSMoneda4) gets
                ' the same regular Calibri size from txtTDescrip, whatever the series or checkbox
                ' state.
                Fieldobj = CType(Seccion.ReportObjects("VSMoneda1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If

            If Seccion.ReportObjects("Subtotal1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("Subtotal1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If
            If Seccion.ReportObjects("Cantidad1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("Cantidad1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If
            If Seccion.ReportObjects("precio1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("precio1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If
            If Seccion.ReportObjects("IVA1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("IVA1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If


            If Seccion.ReportObjects("Total1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then


                Fieldobj = CType(Seccion.ReportObjects("Total1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If

            If Seccion.ReportObjects("VSubTotal1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("VSubTotal1"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If


            If Seccion.ReportObjects("VSMoneda2").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("VSMoneda2"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If

            If Seccion.ReportObjects("VSMoneda3").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("VSMoneda3"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If
            If Seccion.ReportObjects("VSMoneda4").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion.ReportObjects("VSMoneda4"), CrystalDecisions.CrystalReports.Engine.FieldObject)

                Fieldf = Fieldobj.FieldFormat
                If txtTDescrip.Text <> "" Then

                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim NumeroF As Integer = CInt(txtTDescrip.Text)
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Regular)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If

            ' Section2 belongs to the main report, not the subreport. Only DCliente1 is resized
            ' there.
            Seccion1 = rpt.ReportDefinition.Sections("Section2")

            ' Hacemos referencia al objeto y convertimos

            If Seccion1.ReportObjects("DCliente1").Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then

                Fieldobj = CType(Seccion1.ReportObjects("DCliente1"), CrystalDecisions.CrystalReports.Engine.FieldObject)
                ' This needs txtTDescrip as well as TxtTCliente to be filled, even though the size
                ' comes only from TxtTCliente.
                If txtTDescrip.Text <> "" AndAlso TxtTCliente.Text <> "" Then
                    If CDbl(TxtTCliente.Text) = 0 Then
                        TxtTCliente.Text = 1
                    End If


                    ' The size for this field comes from TxtTCliente, 0 taken as 1 as for
                    ' txtTDescrip; if it is empty, this field keeps its current font.
                    Dim NumeroF As Integer = CInt(TxtTCliente.Text)
                    ' This is the only font in the handler built with FontStyle.Bold. All the
                    ' others are Regular.
                    Label1.Font = New Font("Calibri", NumeroF, FontStyle.Bold)
                    Fieldobj.ApplyFont(Label1.Font)
                Else
                End If


            End If

            ' Data sources are bound after all the font and suppression changes. The main report
            ' and subreport 0 each get their own DataSet, both filled from the same query.
            rpt.SetDataSource(Dfa)

            rpt.Subreports(0).SetDataSource(Dfv)

            ' Passes the viewer control and the fully configured report to Mostrar_Reporte.
            Mostrar_Reporte(CRV1, rpt)

        Else
            ' Shown when the size box is empty. No query runs and nothing is displayed.
            MsgBox("Favor detallar el Tamaño", MsgBoxStyle.Information, "SAIS")
        End If

    End Sub

    ''' <summary>
    ''' This handler does nothing. The proforma number is read from the box when the PDF button is
    ''' clicked, not as it is typed.
    ''' </summary>
    Private Sub txtNProforma_TextChanged(sender As Object, e As EventArgs) Handles txtNProforma.TextChanged
    End Sub

    ''' <summary>
    ''' The viewer needs no setup when it loads. The click handler builds the report and hands it
    ''' over.
    ''' </summary>
    Private Sub CRV1_Load(sender As Object, e As EventArgs) Handles CRV1.Load
    End Sub

End Class
