Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>The conditions of a search, each joined to the one before by its conjunction.</summary>
    Public Class Criteria
        Inherits List(Of Criterion)

        Public Overloads Sub Add(ByVal field As String, ByVal [operator] As String, ByVal value As Object, ByVal conjunction As String)
            Add(New Criterion With {.Field = field, .Operator = [operator], .Value = value, .Conjunction = conjunction})
        End Sub

    End Class

    Public Class Criterion
        Public Field As String
        Public [Operator] As String
        Public Value As Object
        Public Conjunction As String
    End Class

End Namespace
