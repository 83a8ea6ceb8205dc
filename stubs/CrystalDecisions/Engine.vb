' Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports): report documents.
' The real engine loads the layout (sections, parameter fields) from the .rpt named by
' ResourceName; here a typed report's layout is what its own class declares: each property of
' type Section is a section and each IParameterField property "Parameter_X" is the parameter
' field "@X", in declaration order.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Section
        Public ReadOnly Property Name As String

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class SectionCollection
        Friend ReadOnly Items As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New SectionCollection
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Public ReadOnly Property Name As String
        Public ReadOnly Property CurrentValues As New ParameterValues

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        ' The given values become the field's current values.
        Public Sub ApplyCurrentValues(ByVal values As ParameterValues)
            CurrentValues.Clear()
            For Each v As ParameterValue In values
                CurrentValues.Add(v)
            Next
        End Sub
    End Class

    Public Class ParameterFieldDefinitions
        Friend ReadOnly Items As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return Items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                For Each f As ParameterFieldDefinition In Items
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Throw New ArgumentException("Invalid parameter field name: " & name)
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        Friend DataSource As DataSet

        ''' <summary>
        ''' This stores only a DataSet, which the viewer's grid shows. The Crystal Reports engine
        ''' also has overloads for a DataTable or an IEnumerable and binds the data to the report's
        ''' tables.
        ''' </summary>
        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String

        Public Sub New()
            For Each p As Reflection.PropertyInfo In Me.GetType().GetProperties().OrderBy(Function(x) x.MetadataToken)
                If p.PropertyType Is GetType(Section) Then
                    ReportDefinition.Sections.Items.Add(New Section(p.Name))
                ElseIf p.PropertyType Is GetType(IParameterField) AndAlso p.Name.StartsWith("Parameter_") Then
                    DataDefinition.ParameterFields.Items.Add(New ParameterFieldDefinition("@" & p.Name.Substring(10)))
                End If
            Next
        End Sub
    End Class

End Namespace
