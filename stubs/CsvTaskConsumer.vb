' Stand-in for the host's side of SAS.Shared.AddIns: a consumer whose active data is a CSV file.
' The header row names the columns; a column whose every non-blank value is a number is NUMERIC,
' any other is CHARACTER with its longest value as its length. The data set is the WORK library's
' member named after the file.
Imports System.Globalization
Imports Microsoft.VisualBasic.FileIO

Namespace SAS.Shared.AddIns

    Public Class CsvTaskConsumer
        Implements ISASTaskConsumer

        Public Sub New(ByVal path As String)
            ActiveData = New CsvTaskData(path)
        End Sub

        Public ReadOnly Property ActiveData() As ISASTaskData Implements ISASTaskConsumer.ActiveData
    End Class

    ''' <summary>
    ''' The CSV file as a data set; it is its own accessor. Open reads the file, and the columns
    ''' it found stay readable after Close.
    ''' </summary>
    Public Class CsvTaskData
        Implements ISASTaskData, ISASTaskDataAccessor

        Private ReadOnly _path As String
        Private ReadOnly _columns As New List(Of ISASTaskDataColumn)

        Public Sub New(ByVal path As String)
            _path = path
        End Sub

        Public ReadOnly Property Accessor() As ISASTaskDataAccessor Implements ISASTaskData.Accessor
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Library() As String = "WORK" Implements ISASTaskData.Library

        Public ReadOnly Property Member() As String Implements ISASTaskData.Member
            Get
                Return System.IO.Path.GetFileNameWithoutExtension(_path)
            End Get
        End Property

        Public Sub Open() Implements ISASTaskDataAccessor.Open
            Dim rows As New List(Of String())
            Using parser As New TextFieldParser(_path)
                parser.SetDelimiters(",")
                While Not parser.EndOfData
                    rows.Add(parser.ReadFields())
                End While
            End Using
            _columns.Clear()
            For i As Integer = 0 To rows(0).Length - 1
                Dim index As Integer = i
                Dim values = rows.Skip(1).Select(Function(row) If(index < row.Length, row(index).Trim(), ""))
                _columns.Add(New CsvColumn(rows(0)(i).Trim(), values.ToList()))
            Next
        End Sub

        Public Sub Close() Implements ISASTaskDataAccessor.Close
        End Sub

        Public ReadOnly Property ColumnCount() As Integer Implements ISASTaskDataAccessor.ColumnCount
            Get
                Return _columns.Count
            End Get
        End Property

        Public Function ColumnInfoByIndex(ByVal index As Integer) As ISASTaskDataColumn Implements ISASTaskDataAccessor.ColumnInfoByIndex
            Return _columns(index)
        End Function

        Public Function ColumnInfoByName(ByVal name As String) As ISASTaskDataColumn Implements ISASTaskDataAccessor.ColumnInfoByName
            Return _columns.Find(Function(column) column.Name = name)
        End Function
    End Class

    Public Class CsvColumn
        Implements ISASTaskDataColumn

        Public Sub New(ByVal name As String, ByVal values As List(Of String))
            Me.Name = name
            Dim number As Double
            If values.All(Function(v) v = "" OrElse Double.TryParse(v, NumberStyles.Float, CultureInfo.InvariantCulture, number)) Then
                Group = VariableGroup.NUMERIC
                Length = 8
            Else
                Group = VariableGroup.CHARACTER
                Length = values.Max(Function(v) v.Length)
            End If
        End Sub

        Public ReadOnly Property Name() As String Implements ISASTaskDataColumn.Name
        Public ReadOnly Property Label() As String = "" Implements ISASTaskDataColumn.Label
        Public ReadOnly Property Format() As String = "" Implements ISASTaskDataColumn.Format
        Public ReadOnly Property Informat() As String = "" Implements ISASTaskDataColumn.Informat
        Public ReadOnly Property Length() As Integer Implements ISASTaskDataColumn.Length
        Public ReadOnly Property Group() As VariableGroup Implements ISASTaskDataColumn.Group
    End Class

End Namespace
