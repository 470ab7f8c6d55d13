Imports System.IO
Imports SAS.Shared.AddIns

''' <summary>
''' The jobs of the task, each through the task as the host joins it: connected to CSV data, shown,
''' its dialog worked as a user works it, then its program and its state taken.
''' </summary>
Public Class GKPITaskTests

    ''' <summary>
    ''' Expected text is built with the platform newline so that it matches the line breaks in the
    ''' generated program.
    ''' </summary>
    Private Shared ReadOnly NL As String = Environment.NewLine

    ''' <summary>
    ''' The dialog opens listing each CSV column with its type and the two roles. Run stays disabled
    ''' until a column is assigned, and closing with Cancel gives ShowResult.Canceled.
    ''' </summary>
    <Fact>
    Public Sub OpenListsTheColumnsAndRolesWithRunDisabled()
        Dim result As ShowResult = Show(NewTask(WriteCsv()),
            Sub(form)
                Assert.StartsWith("KPI", form.Text)
                Assert.Equal(16, form.Icon.Width)
                ' Columns appear in the CSV's order. Region is read as character data, while Sales
                ' and Goal are read as numeric.
                Assert.Equal({"Region CHARACTER", "Sales NUMERIC", "Goal NUMERIC"},
                             Find(Of ListView)(form, "lvVariables").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text))
                Assert.Equal({"Actual", "Target"}, Find(Of TreeView)(form, "tvRoles").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                Assert.False(Find(Of Button)(form, "btnOK").Enabled)
                Find(Of Button)(form, "btnCancel").PerformClick()
            End Sub)
        Assert.Equal(ShowResult.Canceled, result)
    End Sub

    ''' <summary>
    ''' Run is enabled only while Actual holds a column, and Actual keeps a single column. Target is
    ''' optional, and an empty Target leaves no mac_target_1 in the program.
    ''' </summary>
    <Fact>
    Public Sub AnAssignedActualEnablesRunAndRemovingClearsIt()
        Dim program As String = Run(NewTask(WriteCsv()),
            Sub(form)
                Dim run As Button = Find(Of Button)(form, "btnOK")
                Assign(form, "Target", "Goal")
                Assert.False(run.Enabled)
                Assign(form, "Actual", "Sales")
                ' This second assignment leaves Actual holding only Sales, as the next assertion
                ' checks.
                Assign(form, "Actual", "Goal")
                Assert.Equal({"Sales"}, Assigned(form, "Actual"))
                Assert.True(run.Enabled)
                Remove(form, "Actual", "Sales")
                Assert.False(run.Enabled)
                ' Goal leaves Target here, so Actual can take it next and Target ends up empty.
                Remove(form, "Target", "Goal")
                Assign(form, "Actual", "Goal")
            End Sub)
        ' The column name is written as a SAS name literal, 'Goal'n, inside a data step call that
        ' stores it in a macro variable.
        Assert.Contains("call symput(""mac_actual_1"",'Goal'n);", program)
        Assert.DoesNotContain("mac_target_1", program)
    End Sub

    <Fact>
    Public Sub KpiGroupSetsChartTypeModeAndSize()
        Dim program As String = Run(NewTask(WriteCsv()),
            Sub(form)
                Assign(form, "Actual", "Sales")
                ' A chart type such as "speedometer quarter" is split in two: the first word
                ' becomes the statement and the second becomes the type= option.
                Pick(form, "cbChartType1", "speedometer quarter")
                Pick(form, "cbMode", "basic")
                Pick(form, "cbGaugeSize", "1.75 in")
            End Sub)
        ' The one chosen size is written to both vsize and hsize.
        Assert.Contains(" vsize= 1.75 in hsize= 1.75 in;", program)
        Assert.Contains("proc gkpi mode=basic;" & NL & " speedometer actual=&mac_actual_1 ", program)
        Assert.Contains(NL & " type= quarter", program)
    End Sub

    <Fact>
    Public Sub BoundsGroupSetsValuesAndRangeColours()
        Dim chosen As Color
        Dim program As String = Run(NewTask(WriteCsv()),
            Sub(form)
                Assign(form, "Actual", "Sales")
                Enter(form, "tbBounds1", "0")
                Enter(form, "tbBounds3", "70")
                ' The colour returned by the picker is kept so that the expected text can be built
                ' from it through Cx.
                chosen = ChooseColor(form, "scsBounds2Color", 5)
            End Sub)
        ' Bounds that are typed in appear as literal numbers. Bounds left blank fall back to the
        ' macro variables &mac_b2 and &mac_b4.
        Assert.Contains(" bounds=(0 &mac_b2 70 &mac_b4) / ", program)
        ' Only the second range colour changes; the first and third keep their default values.
        Assert.Contains(" colors=(cxD06959  " & Cx(chosen) & " cx84AF5B )", program)
    End Sub

    <Fact>
    Public Sub LabelGroupSetsTextHeightColourAndFont()
        Dim chosen As Color
        Dim program As String = Run(NewTask(WriteCsv()),
            Sub(form)
                Assign(form, "Actual", "Sales")
                Enter(form, "tbLabel1", "East's sales")
                Pick(form, "cbLabel1Height", "16 PT")
                chosen = ChooseColor(form, "scsLabel1Color", 20)
                Pick(form, "cbLabel1Font", "Cumberland AMT")
            End Sub)
        ' The apostrophe is doubled inside the single-quoted SAS string. Font, height and colour
        ' are gathered into the lfont option.
        Assert.Contains(" label='East''s sales' lfont=(f= 'Cumberland AMT' h= 16 PT c= " & Cx(chosen) & ")", program)
    End Sub

    <Fact>
    Public Sub FootnoteGroupSetsTextHeightColourAndFont()
        Dim chosen As Color
        Dim program As String = Run(NewTask(WriteCsv()),
            Sub(form)
                Assign(form, "Actual", "Sales")
                Enter(form, "tbFootnote1Text", "Source: East's desk")
                Pick(form, "cbFootnote1Height", "10 PT")
                chosen = ChooseColor(form, "scsFootnote1Color", 30)
                Pick(form, "cbFootnote1Font", "Times New Roman/I")
            End Sub)
        ' The footnote statement is the last line before RUN;, with its text quoted the same way
        ' as the label.
        Assert.Contains(" footnote1 f= 'Times New Roman/I' h= 10 PT c= " & Cx(chosen) & " 'Source: East''s desk';" & NL & "RUN;", program)
    End Sub

    <Fact>
    Public Sub KpiValuesGroupSetsTextAndFormat()
        Dim chosen As Color
        Dim program As String = Run(NewTask(WriteCsv()),
            Sub(form)
                Assign(form, "Actual", "Sales")
                Pick(form, "cbBoundsHeight", "12 PT")
                chosen = ChooseColor(form, "scsBoundsColor", 40)
                Pick(form, "cbBoundsFont", "Thorndale AMT/B")
                Pick(form, "cbBoundsFormat", "W")
                ' The width is typed rather than picked, so text that is not in the list is still
                ' accepted.
                Find(Of ComboBox)(form, "cbBoundsFormatWidth").Text = "20"
                Pick(form, "cbBoundsFormatDecimal", "2")
            End Sub)
        Assert.Contains(NL & " bfont=(f= 'Thorndale AMT/B' h= 12 PT c= " & Cx(chosen) & ")", program)
        ' Format W with width 20 and 2 decimals is written as '20.2'; the letter W itself does not
        ' appear in the output.
        Assert.Contains(NL & " format= '20.2';", program)
    End Sub

    <Fact>
    Public Sub ActualValueGroupSetsItsText()
        Dim chosen As Color
        Dim program As String = Run(NewTask(WriteCsv()),
            Sub(form)
                Assign(form, "Actual", "Sales")
                Pick(form, "cbActualHeight", "18 PT")
                chosen = ChooseColor(form, "scsActualColor", 12)
                Pick(form, "cbActualFont", "Albany AMT/I")
            End Sub)
        Assert.Contains(NL & " afont=(f= 'Albany AMT/I' h= 18 PT c= " & Cx(chosen) & ")", program)
    End Sub

    <Fact>
    Public Sub RunGivesTheProgramOfTheChoicesOnTheActiveData()
        Dim csv As String = WriteCsv()
        Dim program As String = Run(NewTask(csv),
            Sub(form)
                Assign(form, "Actual", "Sales")
                Assign(form, "Target", "Goal")
            End Sub)
        ' The data set is named after the CSV file without its extension and is read from the WORK
        ' library.
        Dim member As String = Path.GetFileNameWithoutExtension(csv)
        ' The program opens with two newlines and then a data step that reads that data set.
        Assert.StartsWith(NL & NL & "data actual_1;" & NL & "set WORK." & member & ";" & NL, program)
        ' The dialog's program equals what GKPISettings produces for the same two roles, so every
        ' other option the dialog leaves untouched must match the settings defaults.
        Assert.Equal(New GKPISettings With {.ActualVar1 = "Sales", .TargetVar1 = "Goal"}.GetSasCode("WORK", member), program)
    End Sub

    <Fact>
    Public Sub SavedStateReopensTheDialogAsItWas()
        Dim csv As String = WriteCsv()
        Dim first As GKPITask = NewTask(csv)
        Dim chosen As Color
        Dim program As String = Run(first,
            Sub(form)
                Assign(form, "Actual", "Sales")
                Assign(form, "Target", "Goal")
                Pick(form, "cbChartType1", "hslider")
                Enter(form, "tbBounds2", "20")
                chosen = ChooseColor(form, "scsBounds3Color", 9)
                Pick(form, "cbLabel1Font", "Albany AMT/B")
                Pick(form, "cbBoundsFormatWidth", "6")
            End Sub)
        ' The first task's XmlState is handed to a fresh task on the same data. The reopened
        ' dialog must show every choice and produce an identical program.
        Dim reopened As String = Run(NewTask(csv, first.XmlState),
            Sub(form)
                Assert.Equal({"Sales"}, Assigned(form, "Actual"))
                Assert.Equal({"Goal"}, Assigned(form, "Target"))
                Assert.Equal("hslider", Find(Of ComboBox)(form, "cbChartType1").Text)
                Assert.Equal("20", Find(Of TextBox)(form, "tbBounds2").Text)
                ' Colours are compared by ARGB value, because Color equality also compares whether
                ' a colour is named.
                Assert.Equal(chosen.ToArgb, Find(Of Button)(form, "scsBounds3Color").BackColor.ToArgb)
                Assert.Equal("Albany AMT/B", Find(Of ComboBox)(form, "cbLabel1Font").Text)
                Assert.Equal("6", Find(Of ComboBox)(form, "cbBoundsFormatWidth").Text)
            End Sub)
        Assert.Equal(program, reopened)
    End Sub

    <Fact>
    Public Sub SavedColumnThatTheDataLacksIsLeftUnassigned()
        ' The state is saved against data that has a Budget column and then reopened on data
        ' without it. Target comes back empty, while Actual and the enabled Run button survive.
        Dim saved As GKPITask = NewTask(WriteCsv("Region,Sales,Budget"))
        Run(saved, Sub(form)
                       Assign(form, "Actual", "Sales")
                       Assign(form, "Target", "Budget")
                   End Sub)
        Show(NewTask(WriteCsv(), saved.XmlState),
            Sub(form)
                Assert.Equal({"Sales"}, Assigned(form, "Actual"))
                Assert.Empty(Assigned(form, "Target"))
                Assert.True(Find(Of Button)(form, "btnOK").Enabled)
                ' The form is closed directly because this test checks only the reopened state and
                ' takes no program.
                form.Close()
            End Sub)
    End Sub
End Class
