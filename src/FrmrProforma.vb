' Shows one saved document from the VTIFactura view in the form's Crystal Reports viewer, selected
' by the number in txtNProforma and the series held in VImprSerie, and resizes the report text to
' the point size typed in txtTDescrip. Every print handler follows the same path: it fills a
' DataSet, calls Total_Factura (and, for the subreport print, Buscar_TC) so that VLTotalF holds
' the amount before "SON:" text is built from it, applies Calibri fonts to named report objects,
' binds the data, and hands the document to CRV1 through Mostrar_Reporte. Dato_Factura is the
' single point that reads header values from VTFactura for those amount and currency steps.
' Imprimir_FuenteST depends on Imprimir_FuenteAC having already put a report into CRV1, and then
' edits that report in place.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.Odbc

Partial Public Class FrmrProforma
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives every report built here through Mostrar_Reporte; Imprimir_FuenteST also reads its
    ''' ReportSource back and edits that document.
    ''' </summary>
    Friend WithEvents CRV1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    ''' <summary>
    ''' Acts as a font holder: each sizing step builds a Calibri font into Label1.Font and passes
    ''' that font to ApplyFont, so the label's own font ends up matching the last size that was
    ''' applied.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the point size for report text. Every print handler refuses to run while it is empty,
    ''' and LostFocus clears any value below 5.
    ''' </summary>
    Friend WithEvents txtTDescrip As System.Windows.Forms.TextBox
    Friend WithEvents txtNProforma As System.Windows.Forms.TextBox
    Friend WithEvents btnPDF As System.Windows.Forms.Button
    Friend WithEvents btnPDFST As System.Windows.Forms.Button
    ''' <summary>
    ''' Read only for series "PR" in btnPDF_Click, where it chooses which of DetallePr1 and NombreS1
    ''' is suppressed.
    ''' </summary>
    Friend WithEvents ckbSPrecios As System.Windows.Forms.CheckBox
    Friend WithEvents TxtTCliente As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Holds the amount printed in words. Total_Factura writes the total into it and
    ''' Imprimir_FuenteST overwrites it with the subtotal, so it keeps whichever value was written
    ''' last.
    ''' </summary>
    Dim VLTotalF As Double


    ''' <summary>
    ''' Builds the CRProformasSPDF report: a main report plus subreport 0. Most of the sizing is
    ''' done on the subreport's DetailSection1, with the customer block in the main report's
    ''' Section2.
    ''' </summary>
    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click

        ' Because of this check, every inner `<> ""` test in this handler is always true, so each
        ' size block below is always applied.
        If txtTDescrip.Text <> "" Then

            Dim VLQuery As String
            Dim VLADetalle As SqlDataAdapter
            Dim VLDSDetalle As New DataSet

            ' Only rows with CTipo 'Facturacion' are selected. The same document number can
            ' therefore exist under several series, and Serie tells them apart.
            VLQuery = "Select * from VTIFactura where Registro =@Registro and Serie =@Serie and CTipo='Facturacion' "
            VLADetalle = New SqlDataAdapter(VLQuery, Cnx)
            VLADetalle.SelectCommand.Parameters.AddWithValue("@Registro", txtNProforma.Text)
            ' If() turns a Nothing series into "", so the parameter always carries a value.
            VLADetalle.SelectCommand.Parameters.AddWithValue("@Serie", If(VImprSerie, ""))
            VLADetalle.Fill(VLDSDetalle, "VTIFactura")

            '********************
            'Resumen
            Dim VLQuery2 As String
            Dim VLADetalle2 As SqlDataAdapter
            Dim VLDSDetalle2 As New DataSet

            ' The subreport gets its own DataSet, filled by the same query and parameters as the
            ' main report's, because each report document is bound separately at the end.
            VLQuery2 = "Select * from VTIFactura where Registro =@Registro and Serie =@Serie and CTipo='Facturacion' "
            VLADetalle2 = New SqlDataAdapter(VLQuery2, Cnx)
            VLADetalle2.SelectCommand.Parameters.AddWithValue("@Registro", txtNProforma.Text)
            VLADetalle2.SelectCommand.Parameters.AddWithValue("@Serie", If(VImprSerie, ""))
            VLADetalle2.Fill(VLDSDetalle2, "VTIFactura")
            '******************
            Dim oRD As New CRProformasSPDF

            Dim oRS As CrystalDecisions.CrystalReports.Engine.Section
            ' These must run before Letras is called below, since VLTotalF is still 0 or stale
            ' until Total_Factura has run.
            Total_Factura()
            Buscar_TC()

            ' Every object name looked up through oRS from here on is expected in this detail
            ' section of the first subreport.
            oRS = oRD.Subreports.Item(0).ReportDefinition.Sections("DetailSection1")

            Dim oRT As CrystalDecisions.CrystalReports.Engine.TextObject
            ' txtMontoL is taken from the subreport's full object list, so its "SON:" text is set
            ' no matter which section the object sits in.
            oRT = oRD.Subreports.Item(0).ReportDefinition.ReportObjects.Item("txtMontoL")
            oRT.Text = "SON:" & Letras(VLTotalF)

            ' Price and name swapping happens only for series "PR". For any other series, both
            ' DetallePr1 and NombreS1 keep their size and visibility from the report layout.
            If VImprSerie = "PR" Then
                ' When checked, DetallePr1 is resized and suppressed while NombreS1 is resized and
                ' stays visible. The unchecked branch does the reverse.
                If ckbSPrecios.Checked = True Then

                    Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                    Dim ff As FieldFormat

                    If oRS.ReportObjects.Item("DetallePr1").Kind = ReportObjectKind.FieldObject Then
                        ootxt = oRS.ReportObjects.Item("DetallePr1")

                        ff = ootxt.FieldFormat
                        If txtTDescrip.Text <> "" Then
                            ' Font raises an error for a size of 0, so 0 is written back as 1. The
                            ' box then shows 1 as well.
                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If

                            Dim VLTam As Integer
                            ' The assignment converts the text to Integer with rounding, so "9.6"
                            ' becomes 10 and "10.5" becomes 10, because halves round to even.
                            VLTam = txtTDescrip.Text
                            Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                            ootxt.ApplyFont(Label1.Font)
                            ' Suppression hides the object, but only after it has also been given
                            ' the new font.
                            ootxt.ObjectFormat.EnableSuppress = True
                        Else

                        End If
                    End If


                    If oRS.ReportObjects.Item("NombreS1").Kind = ReportObjectKind.FieldObject Then
                        ootxt = oRS.ReportObjects.Item("NombreS1")

                        ff = ootxt.FieldFormat
                        If txtTDescrip.Text <> "" Then
                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If
                            Dim VLTam As Integer
                            VLTam = txtTDescrip.Text
                            Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                            ootxt.ApplyFont(Label1.Font)
                        Else

                        End If
                    End If
                Else
                    ' When unchecked, DetallePr1 stays visible and NombreS1 is hidden, the mirror
                    ' image of the branch above.
                    Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                    Dim ff As FieldFormat

                    If oRS.ReportObjects.Item("DetallePr1").Kind = ReportObjectKind.FieldObject Then
                        ootxt = oRS.ReportObjects.Item("DetallePr1")

                        ff = ootxt.FieldFormat
                        If txtTDescrip.Text <> "" Then
                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If
                            Dim VLTam As Integer
                            VLTam = txtTDescrip.Text
                            Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                            ootxt.ApplyFont(Label1.Font)
                        Else

                        End If
                    End If
                    If oRS.ReportObjects.Item("NombreS1").Kind = ReportObjectKind.FieldObject Then
                        ootxt = oRS.ReportObjects.Item("NombreS1")

                        ff = ootxt.FieldFormat
                        If txtTDescrip.Text <> "" Then

                            If CDbl(txtTDescrip.Text) = 0 Then
                                txtTDescrip.Text = 1
                            End If
                            Dim VLTam As Integer
                            VLTam = txtTDescrip.Text
                            Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                            ootxt.ApplyFont(Label1.Font)
                            ootxt.ObjectFormat.EnableSuppress = True
                        Else

                        End If
                    End If
                End If

            End If

            ' From here to the end of the sizing, each object is resized for every series, not
            ' only "PR".
            If oRS.ReportObjects.Item("txtMontoL").Kind = ReportObjectKind.TextObject Then
                Dim oottx As CrystalDecisions.CrystalReports.Engine.TextObject
                oottx = oRS.ReportObjects.Item("txtMontoL")

                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If
                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    oottx.ApplyFont(Label1.Font)
                Else

                End If
            End If
            'TEXT1
            If oRS.ReportObjects.Item("text1").Kind = ReportObjectKind.TextObject Then

                Dim oottx As CrystalDecisions.CrystalReports.Engine.TextObject
                oottx = oRS.ReportObjects.Item("text1")
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    oottx.ApplyFont(Label1.Font)
                Else

                End If
            End If
            'Text2
            If oRS.ReportObjects.Item("text2").Kind = ReportObjectKind.TextObject Then

                Dim oottx As CrystalDecisions.CrystalReports.Engine.TextObject
                oottx = oRS.ReportObjects.Item("text2")
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If


                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    oottx.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'Text3
            If oRS.ReportObjects.Item("text3").Kind = ReportObjectKind.TextObject Then

                Dim oottx As CrystalDecisions.CrystalReports.Engine.TextObject
                oottx = oRS.ReportObjects.Item("text3")
                Dim VLTam As Integer
                VLTam = txtTDescrip.Text
                ' The font built here is replaced a few lines below by the one from VLTam1, so
                ' only that later font reaches text3.
                Label1.Font = New Font("Calibri", VLTam)

                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim VLTam1 As Integer
                    VLTam1 = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam1, FontStyle.Regular)

                    oottx.ApplyFont(Label1.Font)
                Else

                End If
            End If
            'VSMoneda1
            If oRS.ReportObjects.Item("VSMoneda1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("VSMoneda1")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If
                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'Subtotal1
            If oRS.ReportObjects.Item("Subtotal1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("Subtotal1")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If


                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If
            'Cantidad1
            If oRS.ReportObjects.Item("Cantidad1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("Cantidad1")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'precio1
            If oRS.ReportObjects.Item("precio1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("precio1")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If
                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            '*****
            'IVA1
            If oRS.ReportObjects.Item("IVA1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("IVA1")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If
                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'Total1
            If oRS.ReportObjects.Item("Total1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("Total1")

                ff = ootxt.FieldFormat

                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'VSubTotal1
            If oRS.ReportObjects.Item("VSubTotal1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("VSubTotal1")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If
                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'VSMoneda2
            If oRS.ReportObjects.Item("VSMoneda2").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("VSMoneda2")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If
                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'VSMoneda3
            If oRS.ReportObjects.Item("VSMoneda3").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("VSMoneda3")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            'VSMoneda4
            If oRS.ReportObjects.Item("VSMoneda4").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                Dim ff As FieldFormat
                ootxt = oRS.ReportObjects.Item("VSMoneda4")

                ff = ootxt.FieldFormat
                If txtTDescrip.Text <> "" Then
                    If CDbl(txtTDescrip.Text) = 0 Then
                        txtTDescrip.Text = 1
                    End If

                    Dim VLTam As Integer
                    VLTam = txtTDescrip.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Regular)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If

            '*************

            Dim oSection As Section
            ' The customer block lives in the main report, not the subreport, so it is looked up
            ' in the main report's Section2.
            oSection = oRD.ReportDefinition.Sections("Section2")


            If oSection.ReportObjects.Item("DCliente1").Kind = ReportObjectKind.FieldObject Then
                Dim ootxt As CrystalDecisions.CrystalReports.Engine.FieldObject
                ootxt = oSection.ReportObjects.Item("DCliente1")

                If txtTDescrip.Text <> "" AndAlso TxtTCliente.Text <> "" Then
                    If CDbl(TxtTCliente.Text) = 0 Then
                        TxtTCliente.Text = 1
                    End If

                    Dim VLTam As Integer
                    ' The customer block takes its size from TxtTCliente rather than txtTDescrip
                    ' (empty keeps its font, 0 is taken as 1), and it is printed bold, unlike the
                    ' detail fields.
                    VLTam = TxtTCliente.Text
                    Label1.Font = New Font("Calibri", VLTam, FontStyle.Bold)

                    ootxt.ApplyFont(Label1.Font)
                Else

                End If
            End If


            ' Data is bound only after all font and suppress changes have been made to the layout
            ' objects.
            oRD.SetDataSource(VLDSDetalle)

            ' Subreport 0 has its own data source, so without this call it would have no rows.
            oRD.Subreports.Item(0).SetDataSource(VLDSDetalle2)


            Mostrar_Reporte(CRV1, oRD)

        Else
            MsgBox("Favor detallar el Tamaño", vbInformation, "LANVELIA")
        End If

    End Sub
    ''' <summary>
    ''' A value below 5 is rejected: "4.5" clears the box and moves focus back to it. Text that is
    ''' not a number makes CDbl raise an error here.
    ''' </summary>
    Private Sub txtTDescrip_LostFocus(sender As Object, e As EventArgs) Handles txtTDescrip.LostFocus
        If txtTDescrip.Text <> "" AndAlso CDbl(txtTDescrip.Text) < 5 Then
            txtTDescrip.Text = ""
            txtTDescrip.Focus()
            MsgBox("Tamaño descripción no permitido", vbInformation, "LANVELIA")
        End If
    End Sub
    Private Sub txtTDescrip_TextChanged(sender As Object, e As EventArgs) Handles txtTDescrip.TextChanged

    End Sub
    ''' <summary>
    ''' "NA" hides both PDF buttons and the price check box, and "PR" shows them. Any other series
    ''' keeps the visibility set in the designer.
    ''' </summary>
    Private Sub FrmrProforma_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If VImprSerie = "NA" Then
            btnPDF.Visible = False
            btnPDFST.Visible = False
            ckbSPrecios.Visible = False
        ElseIf VImprSerie = "PR" Then
            btnPDF.Visible = True
            btnPDFST.Visible = True
            ckbSPrecios.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Builds the on-screen report for the current series: "NA" loads CRFacturacionS and "PR" loads
    ''' CRProformasS; other series leave the report shown. Only the main report is bound here, to a
    ''' single DataSet, and no subreport is touched.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim VLQuery As String
        VLQuery = ""
        VLQuery = "Select * from VTIFactura where Registro =@Registro and Serie =@Serie and CTipo='Facturacion' "
        Dim VLADetalle As SqlDataAdapter
        Dim VLDSDetalle As New DataSet

        VLADetalle = New SqlDataAdapter(VLQuery, Cnx)
        VLADetalle.SelectCommand.Parameters.AddWithValue("@Registro", txtNProforma.Text)
        VLADetalle.SelectCommand.Parameters.AddWithValue("@Serie", If(VImprSerie, ""))
        VLADetalle.Fill(VLDSDetalle, "VTIFactura")

        ' This generic document is replaced by the layout chosen below and is only used past this
        ' point when a series matches.
        Dim oRD As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        If VImprSerie = "NA" Then
            oRD = New CRFacturacionS
        ElseIf VImprSerie = "PR" Then
            oRD = New CRProformasS
        Else
            ' No layout for other series here: the report shown stays.
            Exit Sub
        End If

        ' Buscar_TC is not called here, so the text from Letras uses whatever VTCLetras was set to
        ' by an earlier call.
        Total_Factura()


        Dim oRT As CrystalDecisions.CrystalReports.Engine.TextObject
        oRT = oRD.ReportDefinition.ReportObjects.Item("txtMontoL")
        oRT.Text = "SON:" & Letras(VLTotalF)

        Dim FontForm As System.Drawing.Font
        FontForm = Me.Font
        Dim VLFila As Integer
        Dim VLColum As Integer
        ' Declared as Object, so Kind and ApplyFont are resolved through late binding at run time; this
        ' needs Option Strict Off.
        Dim Celda As Object
        Dim oSection As CrystalDecisions.CrystalReports.Engine.Section


        oSection = oRD.ReportDefinition.Sections("Section3")


        ' Every field and text object in every section of the main report gets the same size. No
        ' object is picked out by name, and no object is suppressed.
        For VLFila = 0 To oRD.ReportDefinition.Sections.Count - 1
            For VLColum = 0 To oRD.ReportDefinition.Sections(VLFila).ReportObjects.Count - 1
                Celda = oRD.ReportDefinition.Sections(VLFila).ReportObjects(VLColum)
                If Celda.Kind = CrystalDecisions.[Shared].ReportObjectKind.FieldObject _
                Or Celda.Kind = CrystalDecisions.[Shared].ReportObjectKind.TextObject Then

                    ' An empty size box keeps the report's fonts, as the other print handlers do.
                    If txtTDescrip.Text <> "" Then
                        'Obtengo el tamaño de la letra a cambiar 
                        Dim nSize As Integer = CInt(txtTDescrip.Text)

                        Me.Label1.Font = New Font("Calibri", nSize, FontStyle.Regular)

                        'Asigno las nuevas fuentes al report. 
                        Celda.ApplyFont(Me.Label1.Font)
                    End If
                End If
                ' Clears the late-bound reference before the next object is fetched.
                Celda = Nothing
            Next
        Next

        oRD.SetDataSource(VLDSDetalle)

        Mostrar_Reporte(CRV1, oRD)
    End Sub

    ''' <summary>
    ''' Needs a size for the same reason as the other print buttons. The sizing itself is done by
    ''' Imprimir_FuenteAC.
    ''' </summary>
    Private Sub btnSTotal_Click(sender As Object, e As EventArgs) Handles btnSTotal.Click
        If txtTDescrip.Text <> "" Then
            Imprimir_FuenteST()
        Else
            MsgBox("Favor detallar el Tamaño", vbInformation, "LANVELIA")
        End If
    End Sub

    ''' <summary>
    ''' The subtotal print: the report of Imprimir_FuenteAC without the tax and total fields, with
    ''' the subtotal in words.
    ''' </summary>
    Sub Imprimir_FuenteST()
        Imprimir_FuenteAC()
        ' The cast assumes Imprimir_FuenteAC has left a ReportDocument in the viewer, with
        ' Section3 holding IVA1 and Total1 and with a txtMontoL object.
        Dim Rpt As ReportDocument = CRV1.ReportSource
        Rpt.ReportDefinition.Sections("Section3").ReportObjects("IVA1").ObjectFormat.EnableSuppress = True
        Rpt.ReportDefinition.Sections("Section3").ReportObjects("Total1").ObjectFormat.EnableSuppress = True
        ' The subtotal replaces the total in VLTotalF, so the words describe the amount left
        ' visible once IVA1 and Total1 are hidden.
        VLTotalF = Math.Round(CDbl(If(Dato_Factura("SubTotal"), 0)), 2)
        CType(Rpt.ReportDefinition.ReportObjects("txtMontoL"), TextObject).Text = "SON:" & Letras(VLTotalF)
        ' The edited document is assigned back to the viewer after every change has been made to
        ' it.
        CRV1.ReportSource = Rpt
    End Sub

    ''' <summary>Sets VLTotalF to the total of the document shown, in cents (0 when it is not saved).</summary>
    Sub Total_Factura()
        ' Math.Round to 2 places turns 1234.567 into 1234.57. A missing row or a NULL total
        ' becomes 0 through If(...).
        VLTotalF = Math.Round(CDbl(If(Dato_Factura("Total"), 0)), 2)
    End Sub

    ''' <summary>
    ''' Sets the currency of the next amount in words: dollars (VTCLetras 1) when the document was
    ''' saved with an exchange rate, córdobas (0) otherwise.
    ''' </summary>
    Sub Buscar_TC()
        ' Only the presence of a value counts: a stored TC of 0 still gives 1, and a NULL or
        ' missing row gives 0.
        VTCLetras = If(Dato_Factura("TC") Is Nothing, 0, 1)
    End Sub

    ''' <summary>A column of the VTFactura header of the document shown (txtNProforma, VImprSerie), or Nothing.</summary>
    Function Dato_Factura(campo As String) As Object
        ' A new connection is opened from the connection string cn on every call and disposed by
        ' Using. Inside this function it shadows the Cnx used by the report adapters, and each
        ' caller costs one round trip.
        Using Cnx As New SqlConnection(cn)
            ' campo is pasted into the SQL text as a column name, so callers pass fixed column
            ' names such as "Total", "SubTotal" and "TC".
            Dim Cmd As New SqlCommand("SELECT " & campo & " FROM VTFactura WHERE NoFactura = @NoFactura AND Serie = @Serie", Cnx)
            ' Val reads the leading number of the text: "15" gives 15, "15A" gives 15, and ""
            ' gives 0.
            Cmd.Parameters.AddWithValue("@NoFactura", Val(txtNProforma.Text))
            Cmd.Parameters.AddWithValue("@Serie", "" & VImprSerie)
            Cnx.Open()
            ' ExecuteScalar returns the first column of the first row, or Nothing when no row
            ' matches. DBNull is mapped to Nothing as well, so callers test for a single empty
            ' value.
            Dim Dato As Object = Cmd.ExecuteScalar()
            Return If(IsDBNull(Dato), Nothing, Dato)
        End Using
    End Function
End Class
