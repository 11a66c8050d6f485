' Lays out the sales ListView and finishes its rows after they have been filled. Cambiar_Estado
' sizes and hides the columns. It then turns the numeric status code in column 11 into a label,
' and the wording depends on the summary type chosen in cbtiporesumen. If any rows exist, it calls
' Calculos, which adds up columns 6, 8, 9 and 10 of every row into form-level totals and writes
' them to the four total text boxes.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmVentas
    Inherits System.Windows.Forms.Form

#Region "ListView"

    Public Sub Cambiar_Estado()
        ' A zero width hides a column but its data can still be read. Columns 0, 8, 9, 10 and 12
        ' are hidden, and columns 8 to 10 still feed the totals in Calculos.
        ListViewVentas.Columns(0).Width = 0
        ListViewVentas.Columns(1).Width = 55
        ListViewVentas.Columns(2).Width = 80
        ListViewVentas.Columns(3).Width = 280
        ListViewVentas.Columns(4).Width = 115
        ListViewVentas.Columns(5).Width = 125
        ListViewVentas.Columns(6).Width = 72
        ListViewVentas.Columns(7).Width = 65
        ListViewVentas.Columns(8).Width = 0
        ListViewVentas.Columns(9).Width = 0
        ListViewVentas.Columns(10).Width = 0
        ListViewVentas.Columns(11).Width = 65
        ListViewVentas.Columns(12).Width = 0

        For i As Integer = 0 To ListViewVentas.Items.Count - 1
            For columNumber As Integer = 0 To ListViewVentas.Items(i).SubItems.Count - 1
                ' Only column 11 is rewritten, so a row with fewer than twelve subitems is left
                ' untouched. Text already replaced by a label fails IsNumeric, so calling this
                ' again leaves labelled rows unchanged.
                If columNumber = 11 Then
                    ' Codes 0 to 3, 8 and 9 read the same in both branches; only 4, 5 and 6
                    ' differ. For example, code 4 shows "Facturado" when the summary type is
                    ' "Proformas" and "Cobrado" otherwise. Code 7 matches neither chain and stays
                    ' as a number.
                    If cbtiporesumen.Text = "Proformas" Then
                        If IsNumeric(ListViewVentas.Items(i).SubItems(columNumber).Text) Then
                            If CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 0 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Contado"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 1 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Credito"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 2 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Cheque"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 3 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Proformas"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 4 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Facturado"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 5 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "TOrdenV"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 6 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "TOrdenT"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 8 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Incobrable"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 9 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Anulado"
                            End If
                        End If
                    Else
                        ' Outside the proforma view, code 6 has no label and stays numeric, just
                        ' like code 7.
                        If IsNumeric(ListViewVentas.Items(i).SubItems(columNumber).Text) Then
                            If CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 0 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Contado"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 1 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Credito"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 2 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Cheque"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 3 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Proformas"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 4 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Cobrado"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 5 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Abonado"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 8 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Incobrable"
                            ElseIf CDbl(ListViewVentas.Items(i).SubItems(columNumber).Text) = 9 Then
                                ListViewVentas.Items(i).SubItems(columNumber).Text = "Anulado"
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' With an empty list the totals are not recomputed, so the text boxes keep whatever they
        ' showed before.
        If ListViewVentas.Items.Count > 0 Then
            Calculos()
        End If
    End Sub
    Private Function Calculos() As Double
        ' The totals are reset first so each call sums from scratch rather than adding onto the
        ' previous pass.
        VTotales = 0
        VIVA = 0
        VIVANGrabado = 0
        VIVAExento = 0
        For i As Integer = ListViewVentas.Items.Count - 1 To 0 Step -1
            ' CDec needs numeric text in subitems 6, 8, 9 and 10 of every row. Blank or
            ' non-numeric text raises an exception and stops the summing partway, before any text
            ' box is updated.
            VTotales = VTotales + CDec(ListViewVentas.Items(i).SubItems.Item(6).Text)
            VIVA = VIVA + CDec(ListViewVentas.Items(i).SubItems.Item(8).Text)
            VIVANGrabado = VIVANGrabado + CDec(ListViewVentas.Items(i).SubItems.Item(9).Text)
            VIVAExento = VIVAExento + CDec(ListViewVentas.Items(i).SubItems.Item(10).Text)
        Next
        ' The pattern has a leading space and two fixed decimals, so 1234.5 shows as " 1,234.50",
        ' using the current culture's separators.
        txttotales.Text = Format(VTotales, " #,##0.00")
        txtiva.Text = Format(VIVA, " #,##0.00")
        txtivang.Text = Format(VIVANGrabado, " #,##0.00")
        txtivaex.Text = Format(VIVAExento, " #,##0.00")
        Return Calculos
    End Function

#End Region
End Class
