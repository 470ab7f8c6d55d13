Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports SAS.Shared.AddIns

''' <summary>
''' The task that the host loads and calls. It keeps the host's consumer and one GKPISettings,
''' which the dialog edits, which the program is built from, and which the host stores as the
''' task's state.
''' </summary>
Public Class GKPITask
    Implements ISASTaskAddIn, ISASTask

    Private _consumer As ISASTaskConsumer

    Private _settings As New GKPISettings

    Private Shared ReadOnly _serializer As New XmlSerializer(GetType(GKPISettings))

    Public Sub Connect(ByVal consumer As ISASTaskConsumer) Implements ISASTaskAddIn.Connect
        _consumer = consumer
    End Sub

    ''' <summary>
    ''' Shows the dialog modally over owner; RunNow when the user closes it with Run.
    ''' </summary>
    Public Function Show(ByVal owner As IWin32Window) As ShowResult Implements ISASTask.Show
        Using dlg As New GKPIForm
            dlg.Consumer = _consumer
            dlg.TaskModel = _settings
            If dlg.ShowDialog(owner) = DialogResult.OK Then
                Return ShowResult.RunNow
            End If
        End Using
        Return ShowResult.Canceled
    End Function

    Public Function GetSasCode() As String Implements ISASTask.GetSasCode
        Return _settings.GetSasCode(_consumer.ActiveData.Library, _consumer.ActiveData.Member)
    End Function

    ''' <summary>
    ''' The whole settings object as XML, and back.
    ''' </summary>
    Public Property XmlState() As String Implements ISASTask.XmlState
        Get
            Dim writer As New StringWriter
            _serializer.Serialize(writer, _settings)
            Return writer.ToString
        End Get
        Set(ByVal value As String)
            _settings = CType(_serializer.Deserialize(New StringReader(value)), GKPISettings)
        End Set
    End Property
End Class
