' Stand-in for Crystal Reports' shared types (CrystalDecisions.Shared): parameter values and
' export settings as plain holders.

Namespace CrystalDecisions.[Shared]

    Public Interface IParameterField
    End Interface

    Public Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue

        Public Property Value As Object
    End Class

    ''' <summary>
    ''' Unlike Crystal Reports' ParameterValues, which is an indexable collection, this stub offers
    ''' only Add, plus an internal Last.
    ''' </summary>
    Public Class ParameterValues
        Private ReadOnly values As New List(Of ParameterValue)

        Public Sub Add(value As ParameterValue)
            values.Add(value)
        End Sub

        Friend Function Last() As ParameterDiscreteValue
            Return values(values.Count - 1)
        End Function
    End Class

    Public Class RequestContext
    End Class

    Public Class ExportOptions
        Public Property DestinationOptions As Object
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

    Public Enum PaperSize
        DefaultPaperSize = 0
    End Enum

End Namespace
