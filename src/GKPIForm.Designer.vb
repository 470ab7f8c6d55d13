<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GKPIForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents varSelector As SAS.EG.Controls.SASVariableSelector
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cbMode As System.Windows.Forms.ComboBox
    Friend WithEvents cbChartType1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbLabel1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbGaugeSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents scsBounds1Color As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents scsBounds2Color As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents scsBounds3Color As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbLabel1Height As System.Windows.Forms.ComboBox
    Friend WithEvents scsLabel1Color As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents cbLabel1Font As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbBoundsHeight As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbBoundsFont As System.Windows.Forms.ComboBox
    Friend WithEvents scsBoundsColor As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbActualFont As System.Windows.Forms.ComboBox
    Friend WithEvents scsActualColor As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents cbActualHeight As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbBoundsFormatDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents cbBoundsFormatWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbBoundsFormat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents tbFootnote1Text As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbFootnote1Height As System.Windows.Forms.ComboBox
    Friend WithEvents cbFootnote1Font As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents scsFootnote1Color As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbBounds4 As System.Windows.Forms.TextBox
    Friend WithEvents tbBounds3 As System.Windows.Forms.TextBox
    Friend WithEvents tbBounds2 As System.Windows.Forms.TextBox
    Friend WithEvents tbBounds1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip4 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GKPIForm))
        Me.varSelector = New SAS.EG.Controls.SASVariableSelector
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cbMode = New System.Windows.Forms.ComboBox
        Me.cbChartType1 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbLabel1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbGaugeSize = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.scsBounds1Color = New SAS.SharedUI.Controls.SASColorSelector
        Me.scsBounds2Color = New SAS.SharedUI.Controls.SASColorSelector
        Me.scsBounds3Color = New SAS.SharedUI.Controls.SASColorSelector
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbLabel1Height = New System.Windows.Forms.ComboBox
        Me.scsLabel1Color = New SAS.SharedUI.Controls.SASColorSelector
        Me.cbLabel1Font = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tbBounds4 = New System.Windows.Forms.TextBox
        Me.tbBounds3 = New System.Windows.Forms.TextBox
        Me.tbBounds2 = New System.Windows.Forms.TextBox
        Me.tbBounds1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbBoundsFont = New System.Windows.Forms.ComboBox
        Me.scsBoundsColor = New SAS.SharedUI.Controls.SASColorSelector
        Me.cbBoundsHeight = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbActualFont = New System.Windows.Forms.ComboBox
        Me.scsActualColor = New SAS.SharedUI.Controls.SASColorSelector
        Me.cbActualHeight = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cbBoundsFormatDecimal = New System.Windows.Forms.ComboBox
        Me.cbBoundsFormatWidth = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbBoundsFormat = New System.Windows.Forms.ComboBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbFootnote1Text = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cbFootnote1Height = New System.Windows.Forms.ComboBox
        Me.cbFootnote1Font = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.scsFootnote1Color = New SAS.SharedUI.Controls.SASColorSelector
        Me.Label23 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip4 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'varSelector
        '
        Me.varSelector.CacheDirtyFlag = False
        Me.varSelector.CachePath = Nothing
        Me.varSelector.ColumnRolesTitle = ""
        Me.varSelector.ColumnsToAssignTitle = ""
        Me.varSelector.Location = New System.Drawing.Point(20, 36)
        Me.varSelector.Name = "varSelector"
        Me.varSelector.Size = New System.Drawing.Size(429, 210)
        Me.varSelector.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(532, 532)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Run"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(636, 532)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        '
        'cbMode
        '
        Me.cbMode.Items.AddRange(New Object() {"basic", "raised"})
        Me.cbMode.Location = New System.Drawing.Point(61, 42)
        Me.cbMode.Name = "cbMode"
        Me.cbMode.Size = New System.Drawing.Size(75, 21)
        Me.cbMode.TabIndex = 36
        '
        'cbChartType1
        '
        Me.cbChartType1.Items.AddRange(New Object() {"dial", "hbullet", "vbullet", "hslider", "vslider", "htrafficlight", "vtrafficlight", "speedometer full", "speedometer half", "speedometer quarter"})
        Me.cbChartType1.Location = New System.Drawing.Point(61, 15)
        Me.cbChartType1.Name = "cbChartType1"
        Me.cbChartType1.Size = New System.Drawing.Size(164, 21)
        Me.cbChartType1.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 23)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Type:"
        '
        'tbLabel1
        '
        Me.tbLabel1.Location = New System.Drawing.Point(48, 13)
        Me.tbLabel1.Name = "tbLabel1"
        Me.tbLabel1.Size = New System.Drawing.Size(130, 20)
        Me.tbLabel1.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 23)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Text:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 23)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Mode:"
        '
        'cbGaugeSize
        '
        Me.cbGaugeSize.Items.AddRange(New Object() {"1.00 in", "1.25 in", "1.50 in", "1.75 in", "2.00 in", "2.25 in", "2.50 in"})
        Me.cbGaugeSize.Location = New System.Drawing.Point(61, 69)
        Me.cbGaugeSize.Name = "cbGaugeSize"
        Me.cbGaugeSize.Size = New System.Drawing.Size(75, 21)
        Me.cbGaugeSize.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 23)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Size:"
        '
        'scsBounds1Color
        '
        Me.scsBounds1Color.Location = New System.Drawing.Point(130, 32)
        Me.scsBounds1Color.Name = "scsBounds1Color"
        Me.scsBounds1Color.Size = New System.Drawing.Size(32, 22)
        Me.scsBounds1Color.TabIndex = 0
        Me.scsBounds1Color.ThemesEnabled = True
        '
        'scsBounds2Color
        '
        Me.scsBounds2Color.Location = New System.Drawing.Point(130, 60)
        Me.scsBounds2Color.Name = "scsBounds2Color"
        Me.scsBounds2Color.Size = New System.Drawing.Size(32, 22)
        Me.scsBounds2Color.TabIndex = 0
        Me.scsBounds2Color.ThemesEnabled = True
        '
        'scsBounds3Color
        '
        Me.scsBounds3Color.Location = New System.Drawing.Point(130, 88)
        Me.scsBounds3Color.Name = "scsBounds3Color"
        Me.scsBounds3Color.Size = New System.Drawing.Size(32, 22)
        Me.scsBounds3Color.TabIndex = 0
        Me.scsBounds3Color.ThemesEnabled = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Height:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Color:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Font:"
        '
        'cbLabel1Height
        '
        Me.cbLabel1Height.Items.AddRange(New Object() {"", "10 PT", "11 PT", "12 PT", "13 PT", "14 PT", "15 PT", "16 PT", "17 PT", "18 PT", "19 PT", "20 PT", "21 PT", "22 PT", "23 PT", "24 PT", "25 PT", "26 PT", "27 PT", "28 PT", "29 PT", "30 PT"})
        Me.cbLabel1Height.Location = New System.Drawing.Point(48, 42)
        Me.cbLabel1Height.Name = "cbLabel1Height"
        Me.cbLabel1Height.Size = New System.Drawing.Size(70, 21)
        Me.cbLabel1Height.TabIndex = 46
        '
        'scsLabel1Color
        '
        Me.scsLabel1Color.Location = New System.Drawing.Point(48, 69)
        Me.scsLabel1Color.Name = "scsLabel1Color"
        Me.scsLabel1Color.Size = New System.Drawing.Size(32, 22)
        Me.scsLabel1Color.TabIndex = 47
        Me.scsLabel1Color.ThemesEnabled = True
        '
        'cbLabel1Font
        '
        Me.cbLabel1Font.FormattingEnabled = True
        Me.cbLabel1Font.Items.AddRange(New Object() {"", "Albany AMT ", "Albany AMT/B", "Albany AMT/I", "Albany AMT/B/I", "", "Cumberland AMT", "Cumberland AMT/B", "Cumberland AMT/I", "Cumberland AMT/B/I", "", "Thorndale AMT", "Thorndale AMT/B", "Thorndale AMT/I", "Thorndale AMT/B/I", "", "Times New Roman", "Times New Roman/B", "Times New Roman/I", "Times New Roman/B/I"})
        Me.cbLabel1Font.Location = New System.Drawing.Point(48, 97)
        Me.cbLabel1Font.Name = "cbLabel1Font"
        Me.cbLabel1Font.Size = New System.Drawing.Size(130, 21)
        Me.cbLabel1Font.TabIndex = 49
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbLabel1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbLabel1Height)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbLabel1Font)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.scsLabel1Color)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(236, 270)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 134)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Label"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.tbBounds4)
        Me.GroupBox2.Controls.Add(Me.tbBounds3)
        Me.GroupBox2.Controls.Add(Me.tbBounds2)
        Me.GroupBox2.Controls.Add(Me.tbBounds1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.scsBounds3Color)
        Me.GroupBox2.Controls.Add(Me.scsBounds2Color)
        Me.GroupBox2.Controls.Add(Me.scsBounds1Color)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(177, 134)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bounds"
        '
        'tbBounds4
        '
        Me.tbBounds4.Location = New System.Drawing.Point(9, 101)
        Me.tbBounds4.Name = "tbBounds4"
        Me.tbBounds4.Size = New System.Drawing.Size(106, 20)
        Me.tbBounds4.TabIndex = 57
        '
        'tbBounds3
        '
        Me.tbBounds3.Location = New System.Drawing.Point(9, 75)
        Me.tbBounds3.Name = "tbBounds3"
        Me.tbBounds3.Size = New System.Drawing.Size(106, 20)
        Me.tbBounds3.TabIndex = 56
        '
        'tbBounds2
        '
        Me.tbBounds2.Location = New System.Drawing.Point(9, 49)
        Me.tbBounds2.Name = "tbBounds2"
        Me.tbBounds2.Size = New System.Drawing.Size(106, 20)
        Me.tbBounds2.TabIndex = 55
        '
        'tbBounds1
        '
        Me.tbBounds1.Location = New System.Drawing.Point(9, 23)
        Me.tbBounds1.Name = "tbBounds1"
        Me.tbBounds1.Size = New System.Drawing.Size(106, 20)
        Me.tbBounds1.TabIndex = 54
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(127, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Colors:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 53
        Me.Label14.Text = "Font:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Color:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Height:"
        '
        'cbBoundsFont
        '
        Me.cbBoundsFont.FormattingEnabled = True
        Me.cbBoundsFont.Items.AddRange(New Object() {"", "Albany AMT ", "Albany AMT/B", "Albany AMT/I", "Albany AMT/B/I", "", "Cumberland AMT", "Cumberland AMT/B", "Cumberland AMT/I", "Cumberland AMT/B/I", "", "Thorndale AMT", "Thorndale AMT/B", "Thorndale AMT/I", "Thorndale AMT/B/I", "", "Times New Roman", "Times New Roman/B", "Times New Roman/I", "Times New Roman/B/I"})
        Me.cbBoundsFont.Location = New System.Drawing.Point(61, 78)
        Me.cbBoundsFont.Name = "cbBoundsFont"
        Me.cbBoundsFont.Size = New System.Drawing.Size(164, 21)
        Me.cbBoundsFont.TabIndex = 50
        '
        'scsBoundsColor
        '
        Me.scsBoundsColor.Location = New System.Drawing.Point(61, 47)
        Me.scsBoundsColor.Name = "scsBoundsColor"
        Me.scsBoundsColor.Size = New System.Drawing.Size(32, 22)
        Me.scsBoundsColor.TabIndex = 48
        Me.scsBoundsColor.ThemesEnabled = True
        '
        'cbBoundsHeight
        '
        Me.cbBoundsHeight.Items.AddRange(New Object() {"", "10 PT", "11 PT", "12 PT", "13 PT", "14 PT", "15 PT", "16 PT", "17 PT", "18 PT", "19 PT", "20 PT", "21 PT", "22 PT", "23 PT", "24 PT", "25 PT", "26 PT", "27 PT", "28 PT", "29 PT", "30 PT"})
        Me.cbBoundsHeight.Location = New System.Drawing.Point(61, 20)
        Me.cbBoundsHeight.Name = "cbBoundsHeight"
        Me.cbBoundsHeight.Size = New System.Drawing.Size(75, 21)
        Me.cbBoundsHeight.TabIndex = 47
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.cbActualFont)
        Me.GroupBox3.Controls.Add(Me.scsActualColor)
        Me.GroupBox3.Controls.Add(Me.cbActualHeight)
        Me.GroupBox3.Location = New System.Drawing.Point(480, 171)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(231, 110)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Actual value"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Font:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Color:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Height:"
        '
        'cbActualFont
        '
        Me.cbActualFont.FormattingEnabled = True
        Me.cbActualFont.Items.AddRange(New Object() {"", "Albany AMT ", "Albany AMT/B", "Albany AMT/I", "Albany AMT/B/I", "", "Cumberland AMT", "Cumberland AMT/B", "Cumberland AMT/I", "Cumberland AMT/B/I", "", "Thorndale AMT", "Thorndale AMT/B", "Thorndale AMT/I", "Thorndale AMT/B/I", "", "Times New Roman", "Times New Roman/B", "Times New Roman/I", "Times New Roman/B/I"})
        Me.cbActualFont.Location = New System.Drawing.Point(61, 75)
        Me.cbActualFont.Name = "cbActualFont"
        Me.cbActualFont.Size = New System.Drawing.Size(164, 21)
        Me.cbActualFont.TabIndex = 50
        '
        'scsActualColor
        '
        Me.scsActualColor.Location = New System.Drawing.Point(61, 48)
        Me.scsActualColor.Name = "scsActualColor"
        Me.scsActualColor.Size = New System.Drawing.Size(32, 22)
        Me.scsActualColor.TabIndex = 48
        Me.scsActualColor.ThemesEnabled = True
        '
        'cbActualHeight
        '
        Me.cbActualHeight.Items.AddRange(New Object() {"", "10 PT", "11 PT", "12 PT", "13 PT", "14 PT", "15 PT", "16 PT", "17 PT", "18 PT", "19 PT", "20 PT", "21 PT", "22 PT", "23 PT", "24 PT", "25 PT", "26 PT", "27 PT", "28 PT", "29 PT", "30 PT"})
        Me.cbActualHeight.Location = New System.Drawing.Point(61, 20)
        Me.cbActualHeight.Name = "cbActualHeight"
        Me.cbActualHeight.Size = New System.Drawing.Size(75, 21)
        Me.cbActualHeight.TabIndex = 47
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.cbChartType1)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.cbMode)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.cbGaugeSize)
        Me.GroupBox4.Location = New System.Drawing.Point(480, 50)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(231, 103)
        Me.GroupBox4.TabIndex = 53
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "KPI"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.cbBoundsFormatDecimal)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.cbBoundsFormatWidth)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.cbBoundsFont)
        Me.GroupBox5.Controls.Add(Me.cbBoundsFormat)
        Me.GroupBox5.Controls.Add(Me.scsBoundsColor)
        Me.GroupBox5.Controls.Add(Me.cbBoundsHeight)
        Me.GroupBox5.Location = New System.Drawing.Point(480, 302)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(231, 214)
        Me.GroupBox5.TabIndex = 54
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Kpi values"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 182)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 69
        Me.Label21.Text = "Decimal:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 150)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 68
        Me.Label20.Text = "Width:"
        '
        'cbBoundsFormatDecimal
        '
        Me.cbBoundsFormatDecimal.FormattingEnabled = True
        Me.cbBoundsFormatDecimal.Items.AddRange(New Object() {"", "0", "1", "2", "3", "4", "5"})
        Me.cbBoundsFormatDecimal.Location = New System.Drawing.Point(61, 180)
        Me.cbBoundsFormatDecimal.Name = "cbBoundsFormatDecimal"
        Me.cbBoundsFormatDecimal.Size = New System.Drawing.Size(37, 21)
        Me.cbBoundsFormatDecimal.TabIndex = 67
        '
        'cbBoundsFormatWidth
        '
        Me.cbBoundsFormatWidth.FormattingEnabled = True
        Me.cbBoundsFormatWidth.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.cbBoundsFormatWidth.Location = New System.Drawing.Point(61, 147)
        Me.cbBoundsFormatWidth.Name = "cbBoundsFormatWidth"
        Me.cbBoundsFormatWidth.Size = New System.Drawing.Size(37, 21)
        Me.cbBoundsFormatWidth.TabIndex = 66
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 13)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "Format:"
        '
        'cbBoundsFormat
        '
        Me.cbBoundsFormat.FormattingEnabled = True
        Me.cbBoundsFormat.Items.AddRange(New Object() {"", "BEST", "COMMA", "COMMAX", "DOLLAR", "DOLLARX", "EURO", "EUROX", "NLMNY", "PERCENT", "W", "YEN"})
        Me.cbBoundsFormat.Location = New System.Drawing.Point(61, 113)
        Me.cbBoundsFormat.Name = "cbBoundsFormat"
        Me.cbBoundsFormat.Size = New System.Drawing.Size(75, 21)
        Me.cbBoundsFormat.TabIndex = 64
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.tbFootnote1Text)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.cbFootnote1Height)
        Me.GroupBox6.Controls.Add(Me.cbFootnote1Font)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.scsFootnote1Color)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Location = New System.Drawing.Point(20, 426)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(400, 90)
        Me.GroupBox6.TabIndex = 55
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Footnote"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(327, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 58
        Me.Label11.Text = "Color"
        '
        'tbFootnote1Text
        '
        Me.tbFootnote1Text.Location = New System.Drawing.Point(48, 56)
        Me.tbFootnote1Text.Name = "tbFootnote1Text"
        Me.tbFootnote1Text.Size = New System.Drawing.Size(279, 20)
        Me.tbFootnote1Text.TabIndex = 50
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 54
        Me.Label18.Text = "Font:"
        '
        'cbFootnote1Height
        '
        Me.cbFootnote1Height.Items.AddRange(New Object() {"", "10 PT", "11 PT", "12 PT", "13 PT", "14 PT", "15 PT", "16 PT", "17 PT", "18 PT", "19 PT", "20 PT", "21 PT", "22 PT", "23 PT", "24 PT", "25 PT", "26 PT", "27 PT", "28 PT", "29 PT", "30 PT"})
        Me.cbFootnote1Height.Location = New System.Drawing.Point(237, 23)
        Me.cbFootnote1Height.Name = "cbFootnote1Height"
        Me.cbFootnote1Height.Size = New System.Drawing.Size(90, 21)
        Me.cbFootnote1Height.TabIndex = 55
        '
        'cbFootnote1Font
        '
        Me.cbFootnote1Font.FormattingEnabled = True
        Me.cbFootnote1Font.Items.AddRange(New Object() {"", "Albany AMT ", "Albany AMT/B", "Albany AMT/I", "Albany AMT/B/I", "", "Cumberland AMT", "Cumberland AMT/B", "Cumberland AMT/I", "Cumberland AMT/B/I", "", "Thorndale AMT", "Thorndale AMT/B", "Thorndale AMT/I", "Thorndale AMT/B/I", "", "Times New Roman", "Times New Roman/B", "Times New Roman/I", "Times New Roman/B/I"})
        Me.cbFootnote1Font.Location = New System.Drawing.Point(48, 23)
        Me.cbFootnote1Font.Name = "cbFootnote1Font"
        Me.cbFootnote1Font.Size = New System.Drawing.Size(129, 21)
        Me.cbFootnote1Font.TabIndex = 57
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(190, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 13)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "Height:"
        '
        'scsFootnote1Color
        '
        Me.scsFootnote1Color.Location = New System.Drawing.Point(362, 22)
        Me.scsFootnote1Color.Name = "scsFootnote1Color"
        Me.scsFootnote1Color.Size = New System.Drawing.Size(32, 22)
        Me.scsFootnote1Color.TabIndex = 56
        Me.scsFootnote1Color.ThemesEnabled = True
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(11, 59)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 23)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Text:"
        '
        'GKPIForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(723, 562)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.varSelector)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "GKPIForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "KPI - custom add-in task for SAS Enterprise Guide 4.2 (08-18-2009)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
