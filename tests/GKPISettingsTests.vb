Imports System.Text.RegularExpressions

''' <summary>
''' The rules by which GKPISettings.GetSasCode turns the settings into a program, one group of
''' branches a test.
''' </summary>
Public Class GKPISettingsTests

    ''' <summary>
    ''' Builds a new GKPISettings, lets the test change only the fields it names, and returns the
    ''' program for WORK.SALES. Every other field keeps the value a new settings object starts with,
    ''' so several tests below also depend on those starting values.
    ''' </summary>
    Private Shared Function Code(ByVal choose As Action(Of GKPISettings)) As String
        Dim settings As New GKPISettings
        choose(settings)
        Return settings.GetSasCode("WORK", "SALES")
    End Function

    <Fact>
    Public Sub DataStepReadsTheChosenColumnsOnly()
        Dim both As String = Code(Sub(s)
                                      s.ActualVar1 = "Sales"
                                      s.TargetVar1 = "Year's goal"
                                  End Sub)
        Assert.Contains("set WORK.SALES;" & Environment.NewLine, both)
        Assert.Contains("call symput(""mac_actual_1"",'Sales'n);", both)
        ' A column name is written as a SAS name literal: the name in single quotes followed by n,
        ' with an inner apostrophe doubled. So "Year's goal" becomes 'Year''s goal'n.
        Assert.Contains("call symput(""mac_target_1"",'Year''s goal'n);", both)
        Assert.Contains(" speedometer actual=&mac_actual_1 bounds=", both)
        Assert.Contains(" target=&mac_target_1", both)

        ' Only ActualVar1 is cleared here, yet the test also expects no target macro. It therefore
        ' depends on what a new settings object holds for TargetVar1.
        Dim none As String = Code(Sub(s) s.ActualVar1 = "")
        Assert.DoesNotContain("call symput(""mac_actual_1""", none)
        Assert.DoesNotContain("mac_target_1", none)
        Assert.DoesNotContain("actual=", none)
    End Sub

    ''' <summary>
    ''' A full speedometer and an empty chart type give the same output: the plain speedometer
    ''' keyword with no type= option. A half speedometer adds " type= half", and hslider changes the
    ''' keyword itself.
    ''' </summary>
    <Theory>
    <InlineData("speedometer full", " speedometer bounds=", Nothing)>
    <InlineData("", " speedometer bounds=", Nothing)>
    <InlineData("speedometer half", " speedometer bounds=", " type= half")>
    <InlineData("hslider", " hslider bounds=", Nothing)>
    Public Sub ChartTypeGivesKeywordAndType(ByVal chartType As String, ByVal keyword As String, ByVal type As String)
        Dim program As String = Code(Sub(s) s.ChartType1 = chartType)
        Assert.Contains(keyword, program)
        ' A null expected type means type= must not appear anywhere in the program.
        If type Is Nothing Then
            Assert.DoesNotContain("type=", program)
        Else
            Assert.Contains(type, program)
        End If
    End Sub

    ''' <summary>
    ''' Empty Mode and GaugeSize are not written as blanks. They fall back to mode=raised and to 2.5
    ''' in for both vsize and hsize.
    ''' </summary>
    <Fact>
    Public Sub EmptyModeAndSizeFallBackToDefaults()
        Dim defaults As String = Code(Sub(s)
                                          s.Mode = ""
                                          s.GaugeSize = ""
                                      End Sub)
        Assert.Contains("proc gkpi mode=raised;", defaults)
        Assert.Contains("goptions reset=all device=javaimg vsize= 2.5 in hsize= 2.5 in;", defaults)
    End Sub

    ''' <summary>
    ''' Each of the four bound slots is written as typed when it has a value, or as &amp;mac_bN when
    ''' it is empty. For example, Bounds2 = 20 and Bounds4 = 40 give (&amp;mac_b1 20 &amp;mac_b3
    ''' 40). The first assertion clears only Bounds1, so it relies on the other three slots starting
    ''' empty.
    ''' </summary>
    <Fact>
    Public Sub EachBoundSlotTakesTypedValueOrComputedMacro()
        Assert.Contains("bounds=(&mac_b1 &mac_b2 &mac_b3 &mac_b4) / ", Code(Sub(s) s.Bounds1 = ""))
        Assert.Contains("bounds=(&mac_b1 20 &mac_b3 40) / ", Code(Sub(s)
                                                                        s.Bounds2 = "20"
                                                                        s.Bounds4 = "40"
                                                                    End Sub))
    End Sub

    <Fact>
    Public Sub BoundsTiersRiseInOrderAndEndAtTheirLimit()
        Dim program As String = Code(Sub(s) s.ActualVar1 = "Sales")
        ' For an actual of 0 or more, mac_b1 is set to 0 before any tier is chosen.
        Assert.Contains("if &mac_actual_1  >=0 then do;" & Environment.NewLine & "    call symput(""mac_b1"",0);", program)
        ' Each match captures one tier: its upper limit, then the values it gives mac_b2, mac_b3
        ' and mac_b4.
        Dim tiers = Regex.Matches(program, "<=(\S+) then do;\s+call symput\(""mac_b2"",(\S+)\);\s+call symput\(""mac_b3"",(\S+)\);\s+call symput\(""mac_b4"",(\S+)\);")
        Assert.Equal(15, tiers.Count)
        Dim previous As Double = 0
        For Each tier As Match In tiers
            Dim limit As Double = Double.Parse(tier.Groups(1).Value)
            ' Limits must rise from 0, and inside a tier b2 < b3 < limit. The tier's text is the
            ' failure message, so a failure shows which tier broke the rule.
            Assert.True(previous < limit AndAlso Double.Parse(tier.Groups(2).Value) < Double.Parse(tier.Groups(3).Value) AndAlso Double.Parse(tier.Groups(3).Value) < limit, tier.Value)
            ' b4 equals the tier limit, so the top bound of the gauge is the limit of the tier the
            ' actual falls in.
            Assert.Equal(limit, Double.Parse(tier.Groups(4).Value))
            previous = limit
        Next
    End Sub

    ''' <summary>
    ''' The lines are joined with Environment.NewLine, so indentation and line breaks must match
    ''' exactly. An actual above the last tier scales from itself: 200 gives bounds 0, 50, 150, 200.
    ''' A negative actual mirrors this: -80 gives -80, -60, -20, 0.
    ''' </summary>
    <Fact>
    Public Sub ActualsOutsideTheTiersStillSetEveryBound()
        Dim program As String = Code(Sub(s) s.ActualVar1 = "Sales")
        Assert.Contains(String.Join(Environment.NewLine, {"  end;", "  else do;",
            "    call symput(""mac_b2"",&mac_actual_1*.25);", "    call symput(""mac_b3"",&mac_actual_1*.75);", "    call symput(""mac_b4"",&mac_actual_1);",
            "  end;", "end;", "else do;", "    call symput(""mac_b1"",&mac_actual_1);",
            "    call symput(""mac_b2"",&mac_actual_1*.75);", "    call symput(""mac_b3"",&mac_actual_1*.25);", "    call symput(""mac_b4"",0);",
            "end;", "run;"}), program)
    End Sub

    <Fact>
    Public Sub RangeColoursAreDefaultsUnlessChosen()
        ' A colour of 0 means none was chosen, and it gives three fixed default colours, each
        ' followed by a space. Only Bounds1Color is set, so the other two must also start at 0.
        Assert.Contains(" colors=(cxD06959  cxF1DC63  cx84AF5B )", Code(Sub(s) s.Bounds1Color = 0))
        Dim chosen As String = Code(Sub(s)
                                        s.Bounds1Color = Color.FromArgb(1, 2, 3).ToArgb
                                        s.Bounds2Color = Color.FromArgb(171, 205, 239).ToArgb
                                        s.Bounds3Color = Color.Black.ToArgb
                                    End Sub)
        ' A chosen colour is cx followed by R, G and B as two lower-case hex digits each, with a
        ' leading space. For example, (171, 205, 239) gives cxabcdef.
        Assert.Contains(" colors=( cx010203 cxabcdef cx000000)", chosen)
    End Sub

    ''' <summary>
    ''' A target column suppresses the literal TargetValue. Without any columns, the literal values
    ''' are written straight into target= and actual=.
    ''' </summary>
    <Fact>
    Public Sub TargetColumnWinsOverTargetValue()
        Dim both As String = Code(Sub(s)
                                      s.TargetVar1 = "Goal"
                                      s.TargetValue = "80"
                                  End Sub)
        Assert.DoesNotContain("target=80", both)
        Dim literals As String = Code(Sub(s)
                                          s.TargetValue = "80"
                                          s.ActualValue = "42"
                                      End Sub)
        Assert.Contains(" target=80", literals)
        Assert.Contains(" speedometer actual=42 bounds=", literals)
    End Sub

    <Fact>
    Public Sub ActualColumnWinsOverActualValueWhichOtherwiseFeedsTheBounds()
        Dim both As String = Code(Sub(s)
                                      s.ActualVar1 = "Sales"
                                      s.ActualValue = "42"
                                  End Sub)
        Assert.Contains(" speedometer actual=&mac_actual_1 bounds=", both)
        Assert.DoesNotContain("42", both)
        ' Without an actual column, the literal is stored in mac_actual_1 at the end of the data
        ' step, just before run. The computed bounds can then still work from it.
        Assert.Contains("call symput(""mac_actual_1"",42);" & Environment.NewLine & "run;", Code(Sub(s) s.ActualValue = "42"))
    End Sub

    <Fact>
    Public Sub LabelFontIsLeftOutOnlyWhenItsHeightIsCleared()
        ' Clearing Label1 still keeps the lfont option, with the starting height of 20 PT.
        ' Clearing Label1Height instead drops both lfont and label=.
        Assert.Contains(" /  lfont=( h= 20 PT)", Code(Sub(s) s.Label1 = ""))
        Dim cleared As String = Code(Sub(s) s.Label1Height = "")
        Assert.DoesNotContain("lfont", cleared)
        Assert.DoesNotContain("label=", cleared)
    End Sub

    <Fact>
    Public Sub ValueAndActualFontsAppearOnlyWhenSet()
        ' Only BoundsFont is cleared, yet neither bfont nor afont may appear, so this relies on
        ' both fonts starting unset.
        Dim none As String = Code(Sub(s) s.BoundsFont = "")
        Assert.DoesNotContain("bfont", none)
        Assert.DoesNotContain("afont", none)
        Dim program As String = Code(Sub(s)
                                         s.BoundsHeight = "14 PT"
                                         s.ActualFont = "Times New Roman/B"
                                         s.ActualColor = Color.FromArgb(255, 0, 1).ToArgb
                                     End Sub)
        Assert.Contains(Environment.NewLine & " bfont=( h= 14 PT)", program)
        ' afont quotes the font name and writes the colour in cx form. For example, FromArgb(255,
        ' 0, 1) gives cxff0001.
        Assert.Contains(Environment.NewLine & " afont=(f= 'Times New Roman/B' c= cxff0001)", program)
    End Sub

    <Theory>
    <InlineData("", "", "", Nothing)>
    <InlineData("W", "", "", " format= '8.0'")>
    <InlineData("COMMA", "12", "2", " format= 'COMMA12.2'")>
    <InlineData("DOLLAR", "", "", " format= 'DOLLAR8.0'")>
    Public Sub FormatTakesNameWidthAndDecimals(ByVal format As String, ByVal width As String, ByVal decimals As String, ByVal expected As String)
        Dim program As String = Code(Sub(s)
                                         s.BoundsFormat = format
                                         s.BoundsFormatWidth = width
                                         s.BoundsFormatDecimal = decimals
                                     End Sub)
        If expected Is Nothing Then
            Assert.DoesNotContain("format=", program)
        Else
            Assert.Contains(expected & ";" & Environment.NewLine, program)
        End If
    End Sub

    <Fact>
    Public Sub FootnoteNeedsText()
        ' A footnote font alone writes no footnote1 statement. Text alone is enough, and it is
        ' written in single quotes.
        Assert.DoesNotContain("footnote1", Code(Sub(s) s.Footnote1Font = "Albany AMT"))
        Assert.Contains(" footnote1  'Source: sales';", Code(Sub(s) s.Footnote1Text = "Source: sales"))
    End Sub
End Class
