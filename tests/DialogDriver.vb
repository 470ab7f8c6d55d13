Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports SAS.Shared.AddIns

''' <summary>
''' Drives the task's dialogs as a user does: a timer that ticks inside a modal dialog's own message
''' loop finds the dialog, works its controls and closes it.
''' </summary>
Friend Module DialogDriver

    ''' <summary>A CSV file with a character column and two numeric ones, written for one test.</summary>
    Public Function WriteCsv(Optional ByVal header As String = "Region,Sales,Goal") As String
        Dim path As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "kpi" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".csv")
        File.WriteAllText(path, header & vbLf & "East,42,50" & vbLf & """North, upper"",17.5," & vbLf)
        Return path
    End Function

    ''' <summary>A new task connected to the CSV as the example connects it, given the state if any.</summary>
    Public Function NewTask(ByVal csv As String, Optional ByVal state As String = Nothing) As GKPITask
        Dim task As New GKPITask
        task.Connect(New CsvTaskConsumer(csv))
        If state IsNot Nothing Then
            task.XmlState = state
        End If
        Return task
    End Function

    ''' <summary>
    ''' Calls show, which shows a modal dialog, and runs user on the first open form that fits,
    ''' once it shows. A failure in user closes the dialog and is thrown after show returns.
    ''' </summary>
    Public Sub WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal user As Action(Of Form), ByVal show As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(fits)
                                   If dialog Is Nothing Then
                                       Return
                                   End If
                                   timer.Stop()
                                   Try
                                       user(dialog)
                                   Catch ex As Exception
                                       failure = ExceptionDispatchInfo.Capture(ex)
                                       dialog.Close()
                                   End Try
                               End Sub
        timer.Start()
        show()
        timer.Dispose()
        If failure IsNot Nothing Then
            failure.Throw()
        End If
    End Sub

    ''' <summary>Shows the task, lets user work its dialog, and returns what Show returns.</summary>
    Public Function Show(ByVal task As GKPITask, ByVal user As Action(Of GKPIForm)) As ShowResult
        Dim result As ShowResult
        WhenShown(Function(f) TypeOf f Is GKPIForm, Sub(f) user(CType(f, GKPIForm)), Sub() result = task.Show(Nothing))
        Return result
    End Function

    ''' <summary>Shows the task, lets user work its dialog, presses Run and returns the task's program.</summary>
    Public Function Run(ByVal task As GKPITask, ByVal user As Action(Of GKPIForm)) As String
        Assert.Equal(ShowResult.RunNow, Show(task, Sub(form)
                                                       user(form)
                                                       Find(Of Button)(form, "btnOK").PerformClick()
                                                   End Sub))
        Return task.GetSasCode()
    End Function

    Public Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    Public Sub Pick(ByVal form As Form, ByVal comboBox As String, ByVal item As String)
        Find(Of ComboBox)(form, comboBox).SelectedItem = item
    End Sub

    Public Sub Enter(ByVal form As Form, ByVal textBox As String, ByVal text As String)
        Find(Of TextBox)(form, textBox).Text = text
    End Sub

    ''' <summary>Selects the column in the list and the role in the tree, and presses Assign.</summary>
    Public Sub Assign(ByVal form As Form, ByVal role As String, ByVal column As String)
        Find(Of ListView)(form, "lvVariables").Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = column).Selected = True
        Dim roles As TreeView = Find(Of TreeView)(form, "tvRoles")
        roles.SelectedNode = roles.Nodes(role)
        Find(Of Button)(form, "btnAssign").PerformClick()
    End Sub

    ''' <summary>Selects the column under the role and presses Remove.</summary>
    Public Sub Remove(ByVal form As Form, ByVal role As String, ByVal column As String)
        Dim roles As TreeView = Find(Of TreeView)(form, "tvRoles")
        roles.SelectedNode = roles.Nodes(role).Nodes(column)
        Find(Of Button)(form, "btnRemove").PerformClick()
    End Sub

    Public Function Assigned(ByVal form As Form, ByVal role As String) As String()
        Return Find(Of TreeView)(form, "tvRoles").Nodes(role).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>
    ''' Clicks the colour selector, clicks a cell of the colour dialog's palette and presses OK.
    ''' Returns the cell's colour.
    ''' </summary>
    Public Function ChooseColor(ByVal form As Form, ByVal selector As String, ByVal cell As Integer) As Color
        Dim chosen As Color
        WhenShown(Function(f) f.Text = "Color",
                  Sub(dialog)
                      Dim palette As Control = dialog.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "BaseColorControl")
                      Dim swatch As Control = palette.Controls(cell)
                      chosen = CType(swatch.GetType().GetProperty("InternalColor").GetValue(swatch), Color)
                      GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(swatch, {EventArgs.Empty})
                      dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                  End Sub,
                  Sub() Find(Of Button)(form, selector).PerformClick())
        Return chosen
    End Function

    ''' <summary>The colour as the program writes it.</summary>
    Public Function Cx(ByVal color As Color) As String
        Return String.Format("cx{0:x2}{1:x2}{2:x2}", color.R, color.G, color.B)
    End Function
End Module
