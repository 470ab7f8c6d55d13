' Shows a dialog where the user picks an Actual column and an optional Target column from the
' host's active data, and edits gauge appearance settings. Every edit is written straight into a
' GKPISettings object. On load, the form lists every column in the variable selector and defines
' the two roles. It then copies the model's values into the controls and restores earlier column
' assignments. After that, each control's change handler copies its value back into the model.
' Both Consumer and TaskModel must be set before the form loads, because the Load handler reads
' both.
Imports SAS.EG.Controls
Imports SAS.Shared.AddIns
Imports System.Windows.Forms
Imports SAS.SharedUI.Controls


Public Class GKPIForm
    ''' <summary>
    ''' Host that supplies the active data; only the Load handler reads it.
    ''' </summary>
    Private _consumer As ISASTaskConsumer

    ''' <summary>
    ''' Settings object that the handlers below edit in place, so changes land in the same object
    ''' the caller passed through TaskModel.
    ''' </summary>
    Private _taskModel As GKPISettings

    ''' <summary>
    ''' Role names are used both to create the roles and to match RoleName in the assign and
    ''' deassign events, so both places see the same string.
    ''' </summary>
    Private actual_1_Role As String = "Actual"
    Private target_1_Role As String = "Target"

    Public WriteOnly Property Consumer() As ISASTaskConsumer
        Set(ByVal value As ISASTaskConsumer)
            _consumer = value
        End Set
    End Property

    Public Property TaskModel() As GKPISettings
        Get
            Return _taskModel
        End Get
        Set(ByVal value As GKPISettings)
            _taskModel = value
        End Set
    End Property

    ''' <summary>
    ''' Runs once when the form is shown. It fills the selector first so that the assignments
    ''' restored near the end can find their columns and roles.
    ''' </summary>
    Private Sub GKPIForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '  add some tooltips
        ToolTip1.SetToolTip(tbBounds1, "Leave blank to take the default, otherwise, make sure the four bound values are ascending and Actual is within the range of the first and last bound values.")
        ToolTip2.SetToolTip(tbBounds2, "Leave blank to take the default, otherwise, make sure the four bound values are ascending and Actual is within the range of the first and last bound values.")
        ToolTip3.SetToolTip(tbBounds3, "Leave blank to take the default, otherwise, make sure the four bound values are ascending and Actual is within the range of the first and last bound values.")
        ToolTip4.SetToolTip(tbBounds4, "Leave blank to take the default, otherwise, make sure the four bound values are ascending and Actual is within the range of the first and last bound values.")

        varSelector.ColumnsToAssignTitle = "Variables to assign:"
        varSelector.ColumnRolesTitle = "Task roles:"

        ' The accessor is opened here because ColumnCount and ColumnInfoByIndex are read from it
        ' in the loop below.
        Dim data As ISASTaskData = _consumer.ActiveData
        data.Accessor.Open()

        ' load the variables.
        ' Tell the variable selector about the columns it is going to be 
        ' working with.

        Dim l As Integer
        ' Walks column indexes 0 to ColumnCount - 1. With zero columns nothing is added, so Actual
        ' can never be filled and OK stays disabled.
        For l = 0 To data.Accessor.ColumnCount - 1
            Dim ci As SAS.Shared.AddIns.ISASTaskDataColumn = data.Accessor.ColumnInfoByIndex(l)
            Dim varParms As SASVariableSelector.AddVariableParams = GetVarParms(ci)
            varSelector.AddVariable(varParms)
        Next

        ' add the roles

        ' The actual role
        Dim varRole As SASVariableSelector.AddRoleParams = New SASVariableSelector.AddRoleParams
        varRole.Name = actual_1_Role
        varRole.Type = SASVariableSelector.ROLETYPE.COLUMN
        ' With a minimum and maximum of 1, Actual must hold exactly one column; UpdateControls
        ' enforces this by enabling OK only at a count of 1.
        varRole.MinNumVars = 1
        varRole.MaxNumVars = 1
        varRole.Unique = True
        Me.varSelector.AddRole(varRole)

        ' target
        varRole = New SASVariableSelector.AddRoleParams
        varRole.Name = target_1_Role
        varRole.Type = SASVariableSelector.ROLETYPE.COLUMN
        ' A minimum of 0 makes Target optional, so it never affects whether OK is enabled.
        varRole.MinNumVars = 0
        varRole.MaxNumVars = 1
        varRole.Unique = True
        Me.varSelector.AddRole(varRole)

        data.Accessor.Close()

        ' load the controls from the task model
        _loading = True

        ' _loading is True from here to the end of loading. Only the three bound-colour handlers
        ' check it, so only they skip writing to the model during this copy. The text and combo
        ' handlers still fire and write the same values back.
        cbMode.SelectedItem = _taskModel.Mode
        cbGaugeSize.SelectedItem = _taskModel.GaugeSize

        ' Setting Text raises TextChanged, so each bound handler stores the text it was just
        ' given; the model ends up unchanged.
        tbBounds1.Text = _taskModel.Bounds1
        tbBounds2.Text = _taskModel.Bounds2
        tbBounds3.Text = _taskModel.Bounds3
        tbBounds4.Text = _taskModel.Bounds4

        ' Colours are kept in the model as ARGB integers. FromArgb here and ToArgb in the
        ' ColorSelected handlers convert in both directions, so a colour survives a save and load
        ' unchanged.
        scsBounds1Color.SetCurColor(Color.FromArgb(_taskModel.Bounds1Color))
        scsBounds2Color.SetCurColor(Color.FromArgb(_taskModel.Bounds2Color))
        scsBounds3Color.SetCurColor(Color.FromArgb(_taskModel.Bounds3Color))

        cbChartType1.SelectedItem = _taskModel.ChartType1

        tbLabel1.Text = _taskModel.Label1
        cbLabel1Height.SelectedItem = _taskModel.Label1Height
        scsLabel1Color.SetCurColor(Color.FromArgb(_taskModel.Label1Color))
        ' Font combos are set through Text rather than SelectedItem, so a stored value that is not
        ' in the list still appears.
        cbLabel1Font.Text = _taskModel.Label1Font

        tbFootnote1Text.Text = _taskModel.Footnote1Text
        cbFootnote1Height.SelectedItem = _taskModel.Footnote1Height
        scsFootnote1Color.SetCurColor(Color.FromArgb(_taskModel.Footnote1Color))

        cbFootnote1Font.Text = _taskModel.Footnote1Font

        cbBoundsHeight.SelectedItem = _taskModel.BoundsHeight
        scsBoundsColor.SetCurColor(Color.FromArgb(_taskModel.BoundsColor))
        cbBoundsFont.Text = _taskModel.BoundsFont
        cbBoundsFormat.Text = _taskModel.BoundsFormat
        cbBoundsFormatWidth.Text = _taskModel.BoundsFormatWidth
        cbBoundsFormatDecimal.Text = _taskModel.BoundsFormatDecimal


        cbActualHeight.SelectedItem = _taskModel.ActualHeight
        scsActualColor.SetCurColor(Color.FromArgb(_taskModel.ActualColor))
        cbActualFont.Text = _taskModel.ActualFont

        ' assign the previously assigned variables.
        If _taskModel.ActualVar1 <> "" Then
            Try
                ' The name is looked up first so that a column missing from the current data is
                ' skipped. If the lookup returns Nothing or throws, the role stays empty, but the
                ' old name stays in the model.
                Dim var As ISASTaskDataColumn = data.Accessor.ColumnInfoByName(_taskModel.ActualVar1)
                If Not (var Is Nothing) Then
                    ' AssignVariable raises VariableAssigned, which writes the same name back to
                    ' the model and re-runs UpdateControls.
                    varSelector.AssignVariable(Me.actual_1_Role, _taskModel.ActualVar1)
                End If
            Catch ex As Exception
            End Try

        End If

        If _taskModel.TargetVar1 <> "" Then
            Try
                Dim var As ISASTaskDataColumn = data.Accessor.ColumnInfoByName(_taskModel.TargetVar1)
                If Not (var Is Nothing) Then
                    varSelector.AssignVariable(Me.target_1_Role, _taskModel.TargetVar1)
                End If
            Catch ex As Exception
            End Try
        End If


        ' Now adjust the controls appropriately.
        _loading = False
        ' Called after _loading is cleared, so OK reflects the restored Actual assignment. For
        ' example, one restored column gives a count of 1, which enables OK.
        UpdateControls()
    End Sub

    ''' <summary>
    ''' Given the column information for a data column (which is typically obtained by calling
    ''' ISASTaskData.Accessor.ColumnInfoByIndex method, this will return the information
    ''' needed by the SASVariableSelector Control to display the variable.
    ''' 
    ''' </summary>
    ''' <param name="colInfo">Provides the column information used to build 
    ''' the VariableInfo object needed by the SASVariableSelector control.
    ''' </param><returns> the VariableInfo object</returns>
    ''' <remarks></remarks>
    Private Function GetVarParms(ByVal colInfo As ISASTaskDataColumn) As SAS.EG.Controls.SASVariableSelector.AddVariableParams
        ' Builds the selector entry from one data column. Name, label, format, informat and length
        ' are copied directly.
        Dim varParms As SAS.EG.Controls.SASVariableSelector.AddVariableParams = New SAS.EG.Controls.SASVariableSelector.AddVariableParams

        varParms.Name = colInfo.Name
        varParms.Label = colInfo.Label
        varParms.Format = colInfo.Format
        varParms.Informat = colInfo.Informat
        varParms.MaxLength = colInfo.Length
        ' Only VariableGroup.NUMERIC maps to a numeric variable; every other group, whatever it
        ' is, is treated as character.
        If colInfo.Group = VariableGroup.NUMERIC Then
            varParms.Type = SAS.EG.Controls.VARTYPE.NUMERIC
        Else
            varParms.Type = SAS.EG.Controls.VARTYPE.CHARACTER
        End If

        Return varParms

    End Function

    ''' <summary>
    ''' Keeps OK in step with the Actual role. It is enabled only when exactly one variable is
    ''' assigned there, and any exception from the selector disables OK rather than leaving it in an
    ''' unknown state.
    ''' </summary>
    Private Sub UpdateControls()
        Try
            If varSelector.GetNumberOfAssignedVariables(actual_1_Role) = 1 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False

            End If
        Catch ex As Exception
            btnOK.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' UpdateControls runs first so the OK state follows the new assignment. The column name is
    ''' then stored under the matching role; assignments to any other role name are ignored.
    ''' </summary>
    Private Sub varSelector_VariableAssigned(ByVal sender As Object, ByVal ea As SAS.EG.Controls.VariableAssignedEventArgs) Handles varSelector.VariableAssigned
        UpdateControls()
        If ea.RoleName = actual_1_Role Then
            _taskModel.ActualVar1 = ea.VarName
        ElseIf ea.RoleName = target_1_Role Then
            _taskModel.TargetVar1 = ea.VarName
        End If
    End Sub

    ''' <summary>
    ''' Clearing to an empty string matches the test in the Load handler, so a deassigned role is
    ''' not restored the next time the form opens.
    ''' </summary>
    Private Sub varSelector_VariableDeassigned(ByVal sender As Object, ByVal ea As SAS.EG.Controls.VariableDeassignedEventArgs) Handles varSelector.VariableDeassigned
        UpdateControls()
        If ea.RoleName = actual_1_Role Then
            _taskModel.ActualVar1 = ""
        ElseIf ea.RoleName = target_1_Role Then
            _taskModel.TargetVar1 = ""
        End If
    End Sub


    '  Controls for the KPI category
    Private Sub cbMode_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbMode.SelectedIndexChanged
        ' Stores the selected list item as is; with nothing selected, SelectedItem is Nothing.
        _taskModel.Mode = cbMode.SelectedItem
    End Sub

    Private Sub cbGaugeSize_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbGaugeSize.SelectedIndexChanged
        _taskModel.GaugeSize = cbGaugeSize.SelectedItem
    End Sub

    '  Controls for the Bounds category
    Private Sub tbBounds1_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBounds1.TextChanged
        ' Bounds are stored as raw text on every keystroke, including blank, which the tooltip
        ' describes as taking the default. Nothing here checks that the values ascend.
        _taskModel.Bounds1 = tbBounds1.Text
    End Sub
    Private Sub tbBounds2_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBounds2.TextChanged
        _taskModel.Bounds2 = tbBounds2.Text
    End Sub
    Private Sub tbBounds3_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBounds3.TextChanged
        _taskModel.Bounds3 = tbBounds3.Text
    End Sub
    Private Sub tbBounds4_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBounds4.TextChanged
        _taskModel.Bounds4 = tbBounds4.Text
    End Sub

    ''' <summary>
    ''' Load guard. It is set True while the Load handler copies model values into the controls, and
    ''' read only by the three bound-colour handlers below.
    ''' </summary>
    Dim _loading As Boolean = False
    Private Sub scsBounds1Color_ColorSelected(ByVal sender As Object, ByVal csea As SAS.SharedUI.Controls.SASColorSelectorColorSelectedEventArgs) Handles scsBounds1Color.ColorSelected
        If Not _loading Then
            ' Skipped while loading, so only a user's colour choice changes Bounds1Color.
            _taskModel.Bounds1Color = csea.RGBColorValue.ToArgb
        End If
    End Sub
    Private Sub scsBounds2Color_ColorSelected(ByVal sender As Object, ByVal csea As SAS.SharedUI.Controls.SASColorSelectorColorSelectedEventArgs) Handles scsBounds2Color.ColorSelected
        If Not _loading Then
            _taskModel.Bounds2Color = csea.RGBColorValue.ToArgb
        End If
    End Sub
    Private Sub scsBounds3Color_ColorSelected(ByVal sender As Object, ByVal csea As SAS.SharedUI.Controls.SASColorSelectorColorSelectedEventArgs) Handles scsBounds3Color.ColorSelected
        If Not _loading Then
            _taskModel.Bounds3Color = csea.RGBColorValue.ToArgb
        End If
    End Sub


    '  Controls for the chart label category
    Private Sub cbChartType1_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbChartType1.SelectedIndexChanged
        ' Chart type listens only to SelectedIndexChanged, so only picking from the list updates
        ' the model.
        _taskModel.ChartType1 = Me.cbChartType1.SelectedItem
    End Sub

    '  Controls for the Label category
    Private Sub tbLabel1_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLabel1.TextChanged
        _taskModel.Label1 = tbLabel1.Text
    End Sub
    Private Sub cbLabel1Height_SelectedIndexChanged(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cbLabel1Height.SelectedIndexChanged, cbLabel1Height.TextChanged
        ' Handling both SelectedIndexChanged and TextChanged, and reading Text, captures both a
        ' value picked from the list and one typed in.
        _taskModel.Label1Height = cbLabel1Height.Text
    End Sub
    Private Sub scsLabel1Color_ColorSelected(ByVal sender As Object, ByVal csea As SAS.SharedUI.Controls.SASColorSelectorColorSelectedEventArgs) Handles scsLabel1Color.ColorSelected
        ' Unlike the bound colours, this handler has no _loading check and stores every
        ' ColorSelected it receives as an ARGB integer.
        _taskModel.Label1Color = csea.RGBColorValue.ToArgb
    End Sub

    Private Sub cbLabelFont_SelectedIndexChanged(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cbLabel1Font.SelectedIndexChanged, cbLabel1Font.TextChanged
        ' Reads Text so that a typed font name is stored even if it is not one of the list items.
        _taskModel.Label1Font = cbLabel1Font.Text
    End Sub

    '  Controls for the footnote category
    Private Sub tbFootnote1Text_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFootnote1Text.TextChanged
        ' The footnote is stored as typed, and an empty text box stores an empty string.
        _taskModel.Footnote1Text = tbFootnote1Text.Text
    End Sub
    Private Sub cbFootnote1Height_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbFootnote1Height.SelectedIndexChanged, cbFootnote1Height.TextChanged
        ' Same two-event pattern as the label height, so typed heights are kept as text.
        _taskModel.Footnote1Height = cbFootnote1Height.Text
    End Sub
    Private Sub scsFootnote1Color_ColorSelected(ByVal sender As Object, ByVal csea As SAS.SharedUI.Controls.SASColorSelectorColorSelectedEventArgs) Handles scsFootnote1Color.ColorSelected
        _taskModel.Footnote1Color = csea.RGBColorValue.ToArgb
    End Sub

    Private Sub cbFootnote1Font_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbFootnote1Font.SelectedIndexChanged, cbFootnote1Font.TextChanged
        ' The footnote font follows the same Text-based pattern as the label font.
        _taskModel.Footnote1Font = cbFootnote1Font.Text
    End Sub
    '  Controls for the bounds values category
    Private Sub cbBoundsHeight_SelectedIndexChanged(ByVal sender As System.Object, _
               ByVal e As System.EventArgs) _
               Handles cbBoundsHeight.SelectedIndexChanged, cbBoundsHeight.TextChanged
        ' The height of the bound value labels is kept as text, whether picked or typed.
        _taskModel.BoundsHeight = cbBoundsHeight.Text
    End Sub
    Private Sub scsBoundsColor_ColorSelected(ByVal sender As Object, ByVal csea As SAS.SharedUI.Controls.SASColorSelectorColorSelectedEventArgs) Handles scsBoundsColor.ColorSelected
        _taskModel.BoundsColor = csea.RGBColorValue.ToArgb
    End Sub

    Private Sub cbBoundsFont_SelectedIndexChanged(ByVal sender As System.Object, _
               ByVal e As System.EventArgs) _
               Handles cbBoundsFont.SelectedIndexChanged, cbBoundsFont.TextChanged
        ' The bounds font is captured from both selection and typing, through Text.
        _taskModel.BoundsFont = cbBoundsFont.Text
    End Sub
    Private Sub cbBoundsFormat_SelectedIndexChanged(ByVal sender As System.Object, _
               ByVal e As System.EventArgs) _
               Handles cbBoundsFormat.SelectedIndexChanged, cbBoundsFormat.TextChanged
        ' The bounds format name is stored as text, separately from its width and decimals below.
        _taskModel.BoundsFormat = cbBoundsFormat.Text
    End Sub
    Private Sub cbBoundsFormatWidth_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbBoundsFormatWidth.SelectedIndexChanged, cbBoundsFormatWidth.TextChanged
        ' The width is stored as text and is not converted to a number here.
        _taskModel.BoundsFormatWidth = cbBoundsFormatWidth.Text
    End Sub
    Private Sub cbBoundsFormatDecimal_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbBoundsFormatDecimal.SelectedIndexChanged, cbBoundsFormatDecimal.TextChanged
        ' The decimal count is also kept as text, so an empty or non-numeric entry is stored as
        ' typed.
        _taskModel.BoundsFormatDecimal = cbBoundsFormatDecimal.Text
    End Sub

    '  Actual Values category
    Private Sub cbActualHeight_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbActualHeight.SelectedIndexChanged, cbActualHeight.TextChanged
        ' The Actual value height uses the same two-event pattern, storing Text.
        _taskModel.ActualHeight = cbActualHeight.Text
    End Sub
    Private Sub scsActualColor_ColorSelected(ByVal sender As Object, ByVal csea As SAS.SharedUI.Controls.SASColorSelectorColorSelectedEventArgs) Handles scsActualColor.ColorSelected
        ' Stored as an ARGB integer with no _loading check, like the other non-bound colours.
        _taskModel.ActualColor = csea.RGBColorValue.ToArgb
    End Sub
    Private Sub cbActualFont_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles cbActualFont.SelectedIndexChanged, cbActualFont.TextChanged
        ' The Actual font is taken from Text, so typed names are kept as entered.
        _taskModel.ActualFont = cbActualFont.Text
    End Sub

End Class
