' Stand-in for the Crystal Reports report engine (CrystalDecisions.CrystalReports.Engine).
' No .rpt is read: a report is its class name, the parameter values and the text objects the
' code sets. Printing and export write that as plain text (see Render and Printers).
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ExportOptions As New ExportOptions

        ' Would reread the data; the stand-in has none to reread.
        Public Sub Refresh()
        End Sub

        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            Printers.PrintJob(PrintOptions.PrinterName, Render())
        End Sub

        ' Writes the text rendering to the disk file named in ExportOptions, whatever the format.
        Public Sub Export()
            File.WriteAllText(CType(ExportOptions.DestinationOptions, DiskFileDestinationOptions).DiskFileName, Render())
        End Sub

        Friend Function Render() As String
            Dim text As New StringBuilder
            text.AppendLine(Me.GetType().Name)
            For Each field In DataDefinition.ParameterFields.List
                text.AppendLine(field.Name & " = " & Convert.ToString(field.Value))
            Next
            For Each item In ReportDefinition.ReportObjects.List
                text.AppendLine(item.Name & ": " & item.Text)
            Next
            Return text.ToString()
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    ' A parameter field comes into being the first time the code names it; names ignore case.
    Public Class ParameterFieldDefinitions
        Friend ReadOnly List As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(name As String) As ParameterFieldDefinition
            Get
                Dim field = List.Find(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
                If field Is Nothing Then
                    field = New ParameterFieldDefinition With {.Name = name}
                    List.Add(field)
                End If
                Return field
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ParameterFieldDefinition
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Public Property Name As String
        Friend Value As Object

        ' The code hands over one list holding one reused value object, so the value is copied now.
        Public Sub ApplyCurrentValues(values As ParameterValues)
            Value = values.Last.Value
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
        Public ReadOnly Property ReportObjects As New ReportObjects
    End Class

    Public Class Sections
        Default Public ReadOnly Property Item(index As Integer) As Section
            Get
                Return New Section
            End Get
        End Property
    End Class

    Public Class Section
    End Class

    ' A text object comes into being the first time the code names it; names ignore case.
    Public Class ReportObjects
        Friend ReadOnly List As New List(Of TextObject)

        Default Public ReadOnly Property Item(name As String) As TextObject
            Get
                Dim found = List.Find(Function(t) String.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then
                    found = New TextObject With {.Name = name}
                    List.Add(found)
                End If
                Return found
            End Get
        End Property
    End Class

    Public Class TextObject
        Public Property Name As String
        Public Property Text As String = ""
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
        Public Property PaperSize As PaperSize
    End Class

    ' The printer stand-in: each job is a new text file under printers\<printer name>\ in the
    ' current directory, or printers\default\ when no printer name is set.
    Friend Module Printers
        Private jobs As Integer

        Sub PrintJob(printerName As String, text As String)
            If String.IsNullOrEmpty(printerName) Then printerName = "default"
            Dim folder = Path.Combine("printers", printerName.Replace("\", "_").Replace("/", "_"))
            Directory.CreateDirectory(folder)
            Dim file As String
            Do
                jobs += 1
                file = Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & jobs & ".txt")
            Loop While IO.File.Exists(file)
            IO.File.WriteAllText(file, text)
        End Sub
    End Module

End Namespace
