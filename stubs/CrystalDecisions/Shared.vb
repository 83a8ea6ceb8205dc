' Stand-in for CrystalDecisions.Shared (Crystal Reports): parameter values.
Namespace CrystalDecisions.Shared

    Public Interface IParameterField
    End Interface

    Public MustInherit Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue

        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits CollectionBase

        Public Sub Add(ByVal value As ParameterValue)
            List.Add(value)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterValue
            Get
                Return CType(List(index), ParameterValue)
            End Get
        End Property
    End Class

End Namespace
