' Stand-in for the host's SAS.Shared.AddIns assembly: the interfaces through which the host hands
' its data to the add-in, with only the members that the add-in calls.
Namespace SAS.Shared.AddIns

    Public Enum VariableGroup
        CHARACTER
        NUMERIC
    End Enum

    Public Interface ISASTaskDataColumn
        ReadOnly Property Name() As String
        ReadOnly Property Label() As String
        ReadOnly Property Format() As String
        ReadOnly Property Length() As Integer
        ReadOnly Property Group() As VariableGroup
    End Interface

    Public Interface ISASTaskDataAccessor
        Sub Open()
        Sub Close()
        ReadOnly Property ColumnCount() As Integer
        Function ColumnInfoByIndex(ByVal index As Integer) As ISASTaskDataColumn
        ''' <summary>Nothing when the data has no column of that name.</summary>
        Function ColumnInfoByName(ByVal name As String) As ISASTaskDataColumn
    End Interface

    Public Interface ISASTaskData
        ReadOnly Property Accessor() As ISASTaskDataAccessor
    End Interface

    Public Interface ISASTaskConsumer
        ReadOnly Property ActiveData() As ISASTaskData
    End Interface

End Namespace
