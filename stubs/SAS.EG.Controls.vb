' Stand-in for the host's SAS.EG.Controls assembly: the variable selector, a control in which the
' user assigns the data's columns to the task's roles. Only the members that the add-in calls.

Namespace SAS.EG.Controls

    Public Enum VARTYPE
        CHARACTER
        NUMERIC
    End Enum

    Public Class VariableAssignedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal roleName As String, ByVal varName As String)
            Me.RoleName = roleName
            Me.VarName = varName
        End Sub

        Public ReadOnly Property RoleName() As String
        Public ReadOnly Property VarName() As String
    End Class

    ''' <summary>Carries the same two names as an assignment: the role and the variable removed from it.</summary>
    Public Class VariableDeassignedEventArgs
        Inherits VariableAssignedEventArgs

        Public Sub New(ByVal roleName As String, ByVal varName As String)
            MyBase.New(roleName, varName)
        End Sub
    End Class

    ''' <summary>
    ''' On the left the variables that can be assigned, on the right the roles with the variables
    ''' assigned to each. Assign puts the selected variable into the selected role; Remove takes
    ''' the selected variable out of its role.
    ''' </summary>
    Public Class SASVariableSelector
        Inherits UserControl

        Public Enum ROLETYPE
            COLUMN
        End Enum

        Public Class AddVariableParams
            Public Name As String
            Public Label As String
            Public Format As String
            Public Informat As String
            Public MaxLength As Integer
            Public Type As VARTYPE
        End Class

        Public Class AddRoleParams
            Public Name As String
            Public Type As ROLETYPE
            Public MinNumVars As Integer
            Public MaxNumVars As Integer
            Public Unique As Boolean
        End Class

        Public Event VariableAssigned(ByVal sender As Object, ByVal ea As VariableAssignedEventArgs)
        Public Event VariableDeassigned(ByVal sender As Object, ByVal ea As VariableDeassignedEventArgs)

        Private ReadOnly _roles As New Dictionary(Of String, AddRoleParams)
        Private ReadOnly lblVariables As New Label With {.Name = "lblVariables", .Location = New Point(0, 0), .Size = New Size(180, 16)}
        Private ReadOnly lvVariables As New ListView With {.Name = "lvVariables", .Location = New Point(0, 18), .Size = New Size(180, 190),
            .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
        Private ReadOnly btnAssign As New Button With {.Name = "btnAssign", .Text = ">", .Location = New Point(190, 70), .Size = New Size(45, 23)}
        Private ReadOnly btnRemove As New Button With {.Name = "btnRemove", .Text = "<", .Location = New Point(190, 110), .Size = New Size(45, 23)}
        Private ReadOnly lblRoles As New Label With {.Name = "lblRoles", .Location = New Point(245, 0), .Size = New Size(180, 16)}
        Private ReadOnly tvRoles As New TreeView With {.Name = "tvRoles", .Location = New Point(245, 18), .Size = New Size(180, 190), .HideSelection = False}

        Public Sub New()
            lvVariables.Columns.Add("Name", 100)
            lvVariables.Columns.Add("Type", 76)
            AddHandler btnAssign.Click, AddressOf AssignSelected
            AddHandler btnRemove.Click, AddressOf RemoveSelected
            Controls.AddRange(New Control() {lblVariables, lvVariables, btnAssign, btnRemove, lblRoles, tvRoles})
        End Sub

        Public Property ColumnsToAssignTitle() As String
            Get
                Return lblVariables.Text
            End Get
            Set(ByVal value As String)
                lblVariables.Text = value
            End Set
        End Property

        Public Property ColumnRolesTitle() As String
            Get
                Return lblRoles.Text
            End Get
            Set(ByVal value As String)
                lblRoles.Text = value
            End Set
        End Property

        Public Property CacheDirtyFlag() As Boolean
        Public Property CachePath() As String

        Public Sub AddVariable(ByVal varParms As AddVariableParams)
            lvVariables.Items.Add(New ListViewItem(New String() {varParms.Name, varParms.Type.ToString()}))
        End Sub

        Public Sub AddRole(ByVal roleParms As AddRoleParams)
            _roles(roleParms.Name) = roleParms
            tvRoles.Nodes.Add(roleParms.Name, roleParms.Name)
        End Sub

        ''' <summary>
        ''' Assigns the variable to the role unless the role holds its MaxNumVars already, or, for a
        ''' Unique role, holds this variable already.
        ''' </summary>
        Public Sub AssignVariable(ByVal roleName As String, ByVal varName As String)
            Dim role As AddRoleParams = _roles(roleName)
            Dim assigned As TreeNodeCollection = tvRoles.Nodes(roleName).Nodes
            If assigned.Count >= role.MaxNumVars OrElse (role.Unique AndAlso assigned.ContainsKey(varName)) Then
                Return
            End If
            assigned.Add(varName, varName)
            tvRoles.Nodes(roleName).Expand()
            RaiseEvent VariableAssigned(Me, New VariableAssignedEventArgs(roleName, varName))
        End Sub

        Public Function GetNumberOfAssignedVariables(ByVal roleName As String) As Integer
            Return tvRoles.Nodes(roleName).Nodes.Count
        End Function

        Private Sub AssignSelected(ByVal sender As Object, ByVal e As EventArgs)
            Dim role As TreeNode = tvRoles.SelectedNode
            If role Is Nothing OrElse lvVariables.SelectedItems.Count = 0 Then
                Return
            End If
            If role.Parent IsNot Nothing Then
                role = role.Parent
            End If
            AssignVariable(role.Name, lvVariables.SelectedItems(0).Text)
        End Sub

        Private Sub RemoveSelected(ByVal sender As Object, ByVal e As EventArgs)
            Dim var As TreeNode = tvRoles.SelectedNode
            If var Is Nothing OrElse var.Parent Is Nothing Then
                Return
            End If
            Dim roleName As String = var.Parent.Name
            var.Remove()
            RaiseEvent VariableDeassigned(Me, New VariableDeassignedEventArgs(roleName, var.Text))
        End Sub
    End Class

End Namespace
