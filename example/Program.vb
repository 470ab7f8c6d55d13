' Does the host application's part, which is not on this machine: connects a new task to a CSV file
' as its active data, gives it the state saved in STATE.xml where that file exists, and shows it.
' On Run it prints the task's program and saves the task's state; on Cancel it does neither.
Imports System.IO
Imports SAS.Shared.AddIns
Imports SAS.Tasks.Examples.GKPI

Module Program
    <STAThread>
    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then
            Console.Error.WriteLine("usage: GKPIHost.exe DATA.csv [STATE.xml]")
            Return 2
        End If
        Dim task As New GKPITask
        task.Connect(New CsvTaskConsumer(args(0)))
        Dim state As String = If(args.Length > 1, args(1), Nothing)
        If state IsNot Nothing AndAlso File.Exists(state) Then
            task.XmlState = File.ReadAllText(state)
        End If
        If task.Show(Nothing) = ShowResult.RunNow Then
            Console.Write(task.GetSasCode())
            If state IsNot Nothing Then
                File.WriteAllText(state, task.XmlState)
            End If
        End If
        Return 0
    End Function
End Module
