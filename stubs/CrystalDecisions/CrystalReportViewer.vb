' Crystal Reports stand-in (not the real renderer): CrystalReportViewer lays out no page. It shows the
' report it is handed so a person can read it: the report's class, each text object as a label
' "name: text", and each table handed to SetDataSource in a read-only DataGridView whose Name is the
' table's name and whose DataSource is that DataTable; then the same for each subreport, the names
' prefixed "Subreports(n).". A test reads them back through ReportSource or through these controls.

Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class ViewerEventArgs
        Inherits EventArgs
    End Class

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly page As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Private WithEvents refreshButton As New Button With {.Text = "Actualizar", .Dock = DockStyle.Top}
        Private report As Object

        ''' <summary>Raised by the Actualizar button; the report is then shown again.</summary>
        Public Event ReportRefresh(source As Object, e As ViewerEventArgs)

        ' Set by the forms' designers; nothing is grouped, filtered or switched here.
        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""

        Public Sub New()
            Controls.Add(page)
            Controls.Add(refreshButton)
        End Sub

        ''' <summary>The report shown; setting it, even to the same report, shows it as it is now.</summary>
        Public Property ReportSource As Object
            Get
                Return report
            End Get
            Set(value As Object)
                report = value
                ShowReport()
            End Set
        End Property

        ''' <summary>There is no page to scale: labels and grids keep their size.</summary>
        Public Sub Zoom(zoomLevel As Integer)
        End Sub

        Private Sub refreshButton_Click(sender As Object, e As EventArgs) Handles refreshButton.Click
            RaiseEvent ReportRefresh(Me, New ViewerEventArgs)
            ShowReport()
        End Sub

        Private Sub ShowReport()
            For Each shown In page.Controls.Cast(Of Control)().ToList()
                shown.Dispose()
            Next
            Dim document = TryCast(report, ReportDocument)
            If document Is Nothing Then Return
            Dim top = 4
            AddLabel(document.GetType().Name, document.GetType().Name, top)
            AddReport(document, "", top)
            For i = 0 To document.Subreports.Items.Count - 1
                Dim prefix = "Subreports(" & i & ")."
                AddLabel(prefix, "Subreports(" & i & ")", top)
                AddReport(document.Subreports.Items(i), prefix, top)
            Next
        End Sub

        Private Sub AddReport(document As ReportDocument, prefix As String, ByRef top As Integer)
            Dim objects = document.ReportDefinition.ReportObjects
            For i = 0 To objects.Count - 1
                Dim text = TryCast(objects(i), TextObject)
                If text IsNot Nothing Then AddLabel(prefix & text.Name, text.Name & ": " & text.Text, top)
            Next
            For Each table In document.Tables()
                AddLabel(prefix & table.TableName & ".Rows", table.TableName & " (" & table.Rows.Count & ")", top)
                Dim grid As New DataGridView With {
                    .Name = prefix & table.TableName, .DataSource = table, .ReadOnly = True,
                    .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                    .Left = 4, .Top = top, .Width = Math.Max(200, page.ClientSize.Width - 30),
                    .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
                grid.Height = Math.Min(300, grid.ColumnHeadersHeight + grid.RowTemplate.Height * (table.Rows.Count + 1))
                page.Controls.Add(grid)
                top += grid.Height + 8
            Next
        End Sub

        Private Sub AddLabel(name As String, text As String, ByRef top As Integer)
            Dim label As New Label With {.Name = name, .Text = text, .AutoSize = True, .Left = 4, .Top = top}
            page.Controls.Add(label)
            top += label.PreferredHeight + 4
        End Sub
    End Class

End Namespace
