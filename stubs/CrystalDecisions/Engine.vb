' Crystal Reports stand-in (not the real renderer): the CrystalDecisions.CrystalReports.Engine types
' the program calls. No .rpt layout is loaded or drawn; a report keeps the text set on its objects and
' the data handed to SetDataSource, and CrystalReportViewer shows both.

Imports CrystalDecisions.[Shared]

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly definition As New ReportDefinition
        Private ReadOnly subs As New Subreports
        Private data As Object

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return definition
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                Return subs
            End Get
        End Property

        ''' <summary>Keeps the data (not a copy) for the viewer to show.</summary>
        Public Sub SetDataSource(dataSet As DataSet)
            data = dataSet
        End Sub

        Public Sub SetDataSource(dataTable As DataTable)
            data = dataTable
        End Sub

        ''' <summary>There is no database to read again: the data handed to SetDataSource stays.</summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>Lets go of the data handed to SetDataSource; the viewer then shows none.</summary>
        Public Sub Close()
            data = Nothing
        End Sub

        ''' <summary>The tables handed to SetDataSource, for the viewer.</summary>
        Friend Function Tables() As List(Of DataTable)
            Dim result As New List(Of DataTable)
            If TypeOf data Is DataSet Then
                result.AddRange(DirectCast(data, DataSet).Tables.Cast(Of DataTable)())
            ElseIf data IsNot Nothing Then
                result.Add(DirectCast(data, DataTable))
            End If
            Return result
        End Function
    End Class

    ''' <summary>Base of the program's report classes (CRFacturacionS, ...), which override these three.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    ''' <summary>A report's subreports by position; Subreports(n) is made (with those before it) on first request.</summary>
    Public Class Subreports
        Friend ReadOnly Items As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(index As Integer) As ReportDocument
            Get
                While Items.Count <= index
                    Items.Add(New ReportDocument)
                End While
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Private ReadOnly objects As New ReportObjects(Nothing)
        Private ReadOnly secs As Sections

        Public Sub New()
            secs = New Sections(objects)
        End Sub

        ''' <summary>Every object of the report, whichever section it was asked for through.</summary>
        Public ReadOnly Property ReportObjects As ReportObjects
            Get
                Return objects
            End Get
        End Property

        Public ReadOnly Property Sections As Sections
            Get
                Return secs
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A report's sections. A section asked for by name is made on first request and kept; by index
    ''' (from 0) only the sections made so far are there.
    ''' </summary>
    Public Class Sections
        Private ReadOnly items As New List(Of Section)
        Private ReadOnly reportItems As ReportObjects

        Friend Sub New(reportItems As ReportObjects)
            Me.reportItems = reportItems
        End Sub

        Default Public ReadOnly Property Item(name As String) As Section
            Get
                Dim found = items.Find(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then
                    found = New Section(name, reportItems)
                    items.Add(found)
                End If
                Return found
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Section
            Get
                Return items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
    End Class

    Public Class Section
        Friend ReadOnly Name As String
        Private ReadOnly objects As ReportObjects

        Friend Sub New(name As String, reportItems As ReportObjects)
            Me.Name = name
            objects = New ReportObjects(reportItems)
        End Sub

        Public ReadOnly Property ReportObjects As ReportObjects
            Get
                Return objects
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Report objects by name or by index (from 0). An object asked for by name is made on first request
    ''' and kept; a section's collection takes it from the report's, so one name is one object in a
    ''' report. Its kind follows from its name, as report object names are given: a name that ends in a
    ''' digit and does not begin with "text" (NombreS1, DCliente1, VSMoneda2: a field's name and a number)
    ''' is a FieldObject; every other name (txtMontoL, titulo, text1) is a TextObject.
    ''' </summary>
    Public Class ReportObjects
        Private ReadOnly items As New List(Of ReportObject)
        Private ReadOnly report As ReportObjects

        ''' <param name="report">The report's collection, for a section's; Nothing for the report's own.</param>
        Friend Sub New(report As ReportObjects)
            Me.report = report
        End Sub

        Default Public ReadOnly Property Item(name As String) As ReportObject
            Get
                Dim found = items.Find(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then
                    If report IsNot Nothing Then
                        found = report(name)
                    ElseIf name.Length > 0 AndAlso Char.IsDigit(name(name.Length - 1)) _
                           AndAlso Not name.StartsWith("text", StringComparison.OrdinalIgnoreCase) Then
                        found = New FieldObject(name)
                    Else
                        found = New TextObject(name)
                    End If
                    items.Add(found)
                End If
                Return found
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ReportObject
            Get
                Return items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
    End Class

    Public MustInherit Class ReportObject
        Friend ReadOnly Name As String
        Private ReadOnly format As New ObjectFormat
        Private objectFont As Font

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public MustOverride ReadOnly Property Kind As ReportObjectKind

        Public ReadOnly Property ObjectFormat As ObjectFormat
            Get
                Return format
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return If(objectFont, SystemFonts.DefaultFont)
            End Get
        End Property

        Public Sub ApplyFont(font As Font)
            objectFont = font
        End Sub
    End Class

    Public Class TextObject
        Inherits ReportObject

        Friend Sub New(name As String)
            MyBase.New(name)
        End Sub

        Public Overrides ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.TextObject
            End Get
        End Property

        Public Property Text As String = ""
    End Class

    Public Class FieldObject
        Inherits ReportObject

        Private ReadOnly format As New FieldFormat

        Friend Sub New(name As String)
            MyBase.New(name)
        End Sub

        Public Overrides ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.FieldObject
            End Get
        End Property

        Public ReadOnly Property FieldFormat As FieldFormat
            Get
                Return format
            End Get
        End Property
    End Class

    ''' <summary>Callers only hold it; nothing is formatted here.</summary>
    Public Class FieldFormat
    End Class

    Public Class ObjectFormat
        Public Property EnableSuppress As Boolean
    End Class

End Namespace
