' Stand-in for the host's SAS.Shared.AddIns assembly: the interfaces through which the host hands
' its data to the add-in and calls the task, with only the members that are called.
Namespace SAS.Shared.AddIns

    Public Enum VariableGroup
        CHARACTER
        NUMERIC
    End Enum

    Public Interface ISASTaskDataColumn
        ReadOnly Property Name() As String
        ReadOnly Property Label() As String
        ReadOnly Property Format() As String
        ReadOnly Property Informat() As String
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
        ReadOnly Property Library() As String
        ReadOnly Property Member() As String
    End Interface

    Public Interface ISASTaskConsumer
        ReadOnly Property ActiveData() As ISASTaskData
    End Interface

    Public Enum ShowResult
        Canceled
        RunNow
    End Enum

    ''' <summary>What the host calls first on a task that it loads, handing over itself.</summary>
    Public Interface ISASTaskAddIn
        Sub Connect(ByVal consumer As ISASTaskConsumer)
    End Interface

    Public Interface ISASTask
        Function Show(ByVal owner As System.Windows.Forms.IWin32Window) As ShowResult
        Function GetSasCode() As String
        ''' <summary>The task's state, which the host keeps and gives to a new task to reopen it.</summary>
        Property XmlState() As String
    End Interface

End Namespace
