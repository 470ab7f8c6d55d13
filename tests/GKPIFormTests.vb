''' <summary>The dialog over the stand-ins' CSV data, worked as a user works it.</summary>
Public Class GKPIFormTests

    <Fact>
    Public Sub LoadListsColumnsAndRolesWithRunDisabled()
        Dim result As DialogResult = Open(WriteCsv(), New GKPISettings,
            Sub(form)
                Assert.StartsWith("KPI", form.Text)
                Assert.Equal(16, form.Icon.Width)
                Assert.Equal({"Region CHARACTER", "Sales NUMERIC", "Goal NUMERIC"},
                             Find(Of ListView)(form, "lvVariables").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text))
                Assert.Equal({"Actual", "Target"}, Find(Of TreeView)(form, "tvRoles").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                Assert.False(Find(Of Button)(form, "btnOK").Enabled)
                Find(Of Button)(form, "btnCancel").PerformClick()
            End Sub)
        Assert.Equal(DialogResult.Cancel, result)
    End Sub

    <Fact>
    Public Sub OnlyAnAssignedActualEnablesRun()
        Dim model As New GKPISettings
        Open(WriteCsv(), model,
            Sub(form)
                Dim run As Button = Find(Of Button)(form, "btnOK")
                Assign(form, "Target", "Goal")
                Assert.False(run.Enabled)
                Assign(form, "Actual", "Sales")
                Assert.True(run.Enabled)
                Assert.Equal("Sales", model.ActualVar1)
                Remove(form, "Actual", "Sales")
                Assert.False(run.Enabled)
                Assert.Equal("", model.ActualVar1)
                Assert.Equal("Goal", model.TargetVar1)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadShowsTheModelAndLeavesOutAColumnTheDataLacks()
        Dim model As New GKPISettings With {.ActualVar1 = "Sales", .TargetVar1 = "Budget", .Mode = "basic", .GaugeSize = "1.50 in",
            .ChartType1 = "hslider", .Bounds2 = "20", .Bounds3Color = Color.Navy.ToArgb, .Label1 = "East", .Label1Height = "12 PT",
            .Label1Font = "Albany AMT/B", .Footnote1Text = "Q1", .Footnote1Font = "Thorndale AMT", .BoundsFormat = "W",
            .BoundsFormatWidth = "6", .BoundsFormatDecimal = "2", .ActualHeight = "14 PT", .ActualColor = Color.Teal.ToArgb}
        Dim before As String = model.GetSasCode("WORK", "SALES")
        Open(WriteCsv(), model,
            Sub(form)
                Assert.Equal({"Sales"}, Assigned(form, "Actual"))
                Assert.Empty(Assigned(form, "Target"))
                Assert.True(Find(Of Button)(form, "btnOK").Enabled)
                Assert.Equal("basic", Find(Of ComboBox)(form, "cbMode").Text)
                Assert.Equal("1.50 in", Find(Of ComboBox)(form, "cbGaugeSize").Text)
                Assert.Equal("hslider", Find(Of ComboBox)(form, "cbChartType1").Text)
                Assert.Equal("20", Find(Of TextBox)(form, "tbBounds2").Text)
                Assert.Equal(Color.Navy.ToArgb, Find(Of Button)(form, "scsBounds3Color").BackColor.ToArgb)
                Assert.Equal("East", Find(Of TextBox)(form, "tbLabel1").Text)
                Assert.Equal("12 PT", Find(Of ComboBox)(form, "cbLabel1Height").Text)
                Assert.Equal("Albany AMT/B", Find(Of ComboBox)(form, "cbLabel1Font").Text)
                Assert.Equal("Q1", Find(Of TextBox)(form, "tbFootnote1Text").Text)
                Assert.Equal("Thorndale AMT", Find(Of ComboBox)(form, "cbFootnote1Font").Text)
                Assert.Equal("W", Find(Of ComboBox)(form, "cbBoundsFormat").Text)
                Assert.Equal("6", Find(Of ComboBox)(form, "cbBoundsFormatWidth").Text)
                Assert.Equal("2", Find(Of ComboBox)(form, "cbBoundsFormatDecimal").Text)
                Assert.Equal("14 PT", Find(Of ComboBox)(form, "cbActualHeight").Text)
                Assert.Equal(Color.Teal.ToArgb, Find(Of Button)(form, "scsActualColor").BackColor.ToArgb)
                form.Close()
            End Sub)
        Assert.Equal(before, model.GetSasCode("WORK", "SALES"))
    End Sub

    <Fact>
    Public Sub ControlChangesReachTheModel()
        Dim model As New GKPISettings
        Dim chosen As Color
        Open(WriteCsv(), model,
            Sub(form)
                Find(Of ComboBox)(form, "cbChartType1").SelectedItem = "speedometer half"
                Find(Of TextBox)(form, "tbBounds4").Text = "90"
                chosen = ChooseColor(form, "scsBounds2Color", 5)
                Find(Of ComboBox)(form, "cbFootnote1Height").SelectedItem = "11 PT"
                form.Close()
            End Sub)
        Assert.Equal("speedometer half", model.ChartType1)
        Assert.Equal("90", model.Bounds4)
        Assert.Equal(chosen.ToArgb, model.Bounds2Color)
        Assert.Equal("11 PT", model.Footnote1Height)
    End Sub
End Class
