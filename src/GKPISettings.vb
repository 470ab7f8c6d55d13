' Holds the display settings for one KPI gauge and turns them into the text of a SAS program.
' GetSasCode reads the fields in a fixed order. It first builds a DATA step that reads the chosen
' data set and stores the actual and target values in macro variables. A second DATA step then
' picks four gauge bounds from the size of the actual value. Last come a goptions statement that
' sizes the image and a PROC GKPI step whose options come from the properties. In the properties,
' an empty string or a zero color means that GetSasCode uses a default or leaves the option out.
Imports System.Text
Imports System.Drawing

''' <summary>
''' Marked Serializable, so instances can be stored and restored with .NET serialization. The
''' Integer color fields hold ARGB values, and only their red, green and blue parts reach the
''' output. Opaque black is -16777216, which is not zero, so black is written as cx000000 rather
''' than being treated as unset.
''' </summary>
<Serializable()> Public Class GKPISettings

#Region "Properties"
    ''' <summary>
    ''' Column whose value from the data set becomes the macro variable mac_actual_1. When it is
    ''' set, it wins over ActualValue both in the first DATA step and in the actual= option.
    ''' </summary>
    Private _actual_var_1 As String = ""
    ''' <summary>
    ''' Actual Variable 1
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActualVar1() As String
        Get
            Return _actual_var_1
        End Get
        Set(ByVal value As String)
            _actual_var_1 = value
        End Set
    End Property

    ''' <summary>
    ''' Column whose value becomes the macro variable mac_target_1. When it is set, it wins over
    ''' TargetValue in the target= option.
    ''' </summary>
    Private _target_var_1 As String = ""
    ''' <summary>
    ''' Target Variable 1
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TargetVar1() As String
        Get
            Return _target_var_1
        End Get
        Set(ByVal value As String)
            _target_var_1 = value
        End Set
    End Property

    ''' <summary>
    ''' Written as is after mode=. GetSasCode turns an empty value into "raised", so this default
    ''' and an empty string give the same output.
    ''' </summary>
    Private _mode As String = "raised"
    ''' <summary>
    ''' Mode
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Mode() As String
        Get
            Return _mode
        End Get
        Set(ByVal value As String)
            _mode = value
        End Set
    End Property

    ''' <summary>
    ''' Written as is for both vsize and hsize, so the gauge image is always square. The value must
    ''' carry its own unit, as in "2.50 in", and an empty value becomes 2.5 in.
    ''' </summary>
    Private _gaugesize As String = "2.50 in"
    ''' <summary>
    ''' Size of the gauge
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property GaugeSize() As String
        Get
            Return _gaugesize
        End Get
        Set(ByVal value As String)
            _gaugesize = value
        End Set
    End Property

    ''' <summary>
    ''' A literal actual value, used only when ActualVar1 is empty.
    ''' </summary>
    Private _actualvalue As String = ""
    ''' <summary>
    ''' ActualValue
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActualValue() As String
        Get
            Return _actualvalue
        End Get
        Set(ByVal value As String)
            _actualvalue = value
        End Set
    End Property

    ''' <summary>
    ''' Literal target, used only when TargetVar1 is empty. Unlike ActualValue, it is never stored
    ''' in a macro variable and is written straight into target=.
    ''' </summary>
    Private _targetvalue As String = ""
    ''' <summary>
    ''' Target Value
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TargetValue() As String
        Get
            Return _targetvalue
        End Get
        Set(ByVal value As String)
            _targetvalue = value
        End Set
    End Property

    ''' <summary>
    ''' The three segment colors are written in order into colors=( ). A value of 0 picks that
    ''' segment's built-in default.
    ''' </summary>
    Private _bounds1color As Integer = 0
    ''' <summary>
    ''' Bounds1 color
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bounds1Color() As Integer
        Get
            Return _bounds1color
        End Get
        Set(ByVal value As Integer)
            _bounds1color = value
        End Set
    End Property

    Private _bounds2color As Integer = 0
    ''' <summary>
    ''' Bounds2 color
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bounds2Color() As Integer
        Get
            Return _bounds2color
        End Get
        Set(ByVal value As Integer)
            _bounds2color = value
        End Set
    End Property

    Private _bounds3color As Integer = 0
    ''' <summary>
    ''' Bounds3 color
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bounds3Color() As Integer
        Get
            Return _bounds3color
        End Get
        Set(ByVal value As Integer)
            _bounds3color = value
        End Set
    End Property

    ''' <summary>
    ''' "speedometer full", "speedometer half", "speedometer quarter" and an empty value all write
    ''' the keyword speedometer. Half and quarter add a type= option later. Any other value is
    ''' written verbatim as the chart keyword.
    ''' </summary>
    Private _charttype1 As String = "speedometer full"
    ''' <summary>
    ''' Chart Type
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ChartType1() As String
        Get
            Return _charttype1
        End Get
        Set(ByVal value As String)
            _charttype1 = value
        End Set
    End Property

    ''' <summary>
    ''' Each empty bound falls back to its computed macro variable, so some bounds can be fixed
    ''' while others stay automatic. For example, Bounds4 "200" with the rest empty gives
    ''' bounds=(&amp;mac_b1 &amp;mac_b2 &amp;mac_b3 200).
    ''' </summary>
    Private _bounds1 As String = ""
    ''' <summary>
    ''' Bounds
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bounds1() As String
        Get
            Return _bounds1
        End Get
        Set(ByVal value As String)
            _bounds1 = value
        End Set
    End Property

    Private _bounds2 As String = ""
    ''' <summary>
    ''' Bounds2
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bounds2() As String
        Get
            Return _bounds2
        End Get
        Set(ByVal value As String)
            _bounds2 = value
        End Set
    End Property

    Private _bounds3 As String = ""
    ''' <summary>
    ''' Bounds3
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bounds3() As String
        Get
            Return _bounds3
        End Get
        Set(ByVal value As String)
            _bounds3 = value
        End Set
    End Property

    Private _bounds4 As String = ""
    ''' <summary>
    ''' Bounds4
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bounds4() As String
        Get
            Return _bounds4
        End Get
        Set(ByVal value As String)
            _bounds4 = value
        End Set
    End Property

    ''' <summary>
    ''' Written between single quotes in label=, with each quote in the text doubled.
    ''' </summary>
    Private _label1 As String = ""
    ''' <summary>
    ''' Label1
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Label1() As String
        Get
            Return _label1
        End Get
        Set(ByVal value As String)
            _label1 = value
        End Set
    End Property

    ''' <summary>
    ''' Written as is after h= in lfont. Because this default is not empty, an lfont group is
    ''' emitted unless the height is cleared.
    ''' </summary>
    Private _label1height As String = "20 PT"
    ''' <summary>
    ''' Label1 Height
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Label1Height() As String
        Get
            Return _label1height
        End Get
        Set(ByVal value As String)
            _label1height = value
        End Set
    End Property

    Private _label1color As Integer = 0
    ''' <summary>
    ''' Label1 Color
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Label1Color() As Integer
        Get
            Return _label1color
        End Get
        Set(ByVal value As Integer)
            _label1color = value
        End Set
    End Property

    ''' <summary>
    ''' Placed unchanged between single quotes after f= in lfont.
    ''' </summary>
    Private _label1font As String = ""
    ''' <summary>
    ''' Label1 Font
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Label1Font() As String
        Get
            Return _label1font
        End Get
        Set(ByVal value As String)
            _label1font = value
        End Set
    End Property

    ''' <summary>
    ''' The footnote1 statement, and with it the footnote font, height and color, is written only
    ''' when this text is not empty.
    ''' </summary>
    Private _footnote1text As String = ""
    ''' <summary>
    ''' Footnote1 text
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Footnote1Text() As String
        Get
            Return _footnote1text
        End Get
        Set(ByVal value As String)
            _footnote1text = value
        End Set
    End Property

    Private _footnote1height As String = ""
    ''' <summary>
    '''  Footnote1 height
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Footnote1Height() As String
        Get
            Return _footnote1height
        End Get
        Set(ByVal value As String)
            _footnote1height = value
        End Set
    End Property

    Private _footnote1color As Integer = 0
    ''' <summary>
    ''' Footnote1 color
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Footnote1Color() As Integer
        Get
            Return _footnote1color
        End Get
        Set(ByVal value As Integer)
            _footnote1color = value
        End Set
    End Property

    Private _footnote1font As String = ""
    ''' <summary>
    ''' Footnote1 font
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Footnote1Font() As String
        Get
            Return _footnote1font
        End Get
        Set(ByVal value As String)
            _footnote1font = value
        End Set
    End Property

    ''' <summary>
    ''' Bounds height, color and font make up the bfont group. It is written when any one of the
    ''' three is set.
    ''' </summary>
    Private _boundsheight As String = ""
    ''' <summary>
    ''' Bounds height
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BoundsHeight() As String
        Get
            Return _boundsheight
        End Get
        Set(ByVal value As String)
            _boundsheight = value
        End Set
    End Property

    Private _boundscolor As Integer = 0
    ''' <summary>
    ''' Bounds color
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BoundsColor() As Integer
        Get
            Return _boundscolor
        End Get
        Set(ByVal value As Integer)
            _boundscolor = value
        End Set
    End Property

    Private _boundsfont As String = ""
    ''' <summary>
    ''' Bounds font
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BoundsFont() As String
        Get
            Return _boundsfont
        End Get
        Set(ByVal value As String)
            _boundsfont = value
        End Set
    End Property

    ''' <summary>
    ''' The value "W" writes a bare width.decimals format, and any other value is used as a format
    ''' name prefix. Width and decimal are read only when this is not empty.
    ''' </summary>
    Private _boundsformat As String = ""
    ''' <summary>
    ''' Bounds format
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BoundsFormat() As String
        Get
            Return _boundsformat
        End Get
        Set(ByVal value As String)
            _boundsformat = value
        End Set
    End Property

    Private _boundsformatwidth As String = ""
    ''' <summary>
    ''' Bounds format width
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BoundsFormatWidth() As String
        Get
            Return _boundsformatwidth
        End Get
        Set(ByVal value As String)
            _boundsformatwidth = value
        End Set
    End Property

    Private _boundsformatdecimal As String = ""
    ''' <summary>
    ''' Bounds format decimal
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BoundsFormatDecimal() As String
        Get
            Return _boundsformatdecimal
        End Get
        Set(ByVal value As String)
            _boundsformatdecimal = value
        End Set
    End Property

    ''' <summary>
    ''' Actual height, color and font make up the afont group, which follows the same rules as lfont
    ''' and bfont.
    ''' </summary>
    Private _actualheight As String = ""
    ''' <summary>
    ''' Actual height
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActualHeight() As String
        Get
            Return _actualheight
        End Get
        Set(ByVal value As String)
            _actualheight = value
        End Set
    End Property

    Private _actualcolor As Integer = 0
    ''' <summary>
    ''' Actual color
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActualColor() As Integer
        Get
            Return _actualcolor
        End Get
        Set(ByVal value As Integer)
            _actualcolor = value
        End Set
    End Property

    Private _actualfont As String = ""
    ''' <summary>
    ''' Actual font
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActualFont() As String
        Get
            Return _actualfont
        End Get
        Set(ByVal value As String)
            _actualfont = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns the complete program as one string and changes no state, so it can be called any
    ''' number of times. Libref and Member are joined as libref.member in the set statement without
    ''' quoting.
    ''' </summary>
    Public Function GetSasCode(ByVal Libref As String, ByVal Member As String) As String
        Dim sCode As New StringBuilder

        ' Two empty lines separate the generated code from anything placed before it.
        sCode.Append("" & System.Environment.NewLine)
        sCode.Append("" & System.Environment.NewLine)
        ' With set and no other control, call symput runs once per observation, so each macro
        ' variable ends up holding the value from the last observation read.
        sCode.Append("data actual_1;" & System.Environment.NewLine)
        sCode.AppendFormat("set {0}.{1};{2}", Libref, Member, System.Environment.NewLine)
        If Not _actual_var_1 = "" Then
            ' The 'name'n literal lets the column name contain spaces or other characters that are
            ' not valid in a plain SAS name; a quote in the name is doubled.
            sCode.Append("call symput(""mac_actual_1"",'" & _actual_var_1.Replace("'", "''") & "'n);" & System.Environment.NewLine)
        ElseIf Not ActualValue = "" Then
            ' ActualValue is inserted unquoted, so 42 gives call symput("mac_actual_1",42); and
            ' SAS converts the number to text.
            sCode.Append("call symput(""mac_actual_1""," & ActualValue & ");" & System.Environment.NewLine)
        End If
        ' No literal fallback here; TargetValue, when used, goes straight into the PROC GKPI
        ' statement.
        If Not _target_var_1 = "" Then
            sCode.Append("call symput(""mac_target_1"",'" & _target_var_1.Replace("'", "''") & "'n);" & System.Environment.NewLine)
        End If
        ' The step must end before the bounds step, because &mac_actual_1 there is resolved when
        ' that step is compiled, after this one has run.
        sCode.Append("run;" & System.Environment.NewLine)
        sCode.Append("" & System.Environment.NewLine)

        ' ===================================================================
        'Bounds calulations
        ' ===================================================================
        sCode.Append("data bounds;" & System.Environment.NewLine)
        ' With no set statement this step runs once. For a non-negative actual, the lower bound is
        ' 0 and the first tier whose limit is at least the actual gives the top bound. For
        ' example, 37 fails the 1, 10 and 25 tests and passes 50, giving bounds 0, 15, 35, 50.
        sCode.Append("if &mac_actual_1  >=0 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b1"",0);" & System.Environment.NewLine)
        ' Actual 0.6 falls in this first tier and gives 0, .25, .75, 1. An actual of exactly 0
        ' also lands here.
        sCode.Append("  if &mac_actual_1  <=1 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",.25);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",.75);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",1);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=10 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",2.5);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",7.5);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",10);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        ' The 25, 50 and 75 tiers split differently from the rest: 10/20, 15/35 and 25/50 instead
        ' of a quarter and three quarters of the top.
        sCode.Append("  else if &mac_actual_1  <=25 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",10);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",20);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",25);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=50 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",15);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",35);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",50);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=75 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",25);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",50);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",75);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=100 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",25);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",75);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",100);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        ' From this tier upward, each limit is ten times the last, and the middle bounds are a
        ' quarter and three quarters of it. Actual 4200 passes <=10000 and gets 0, 2500, 7500,
        ' 10000.
        sCode.Append("  else if &mac_actual_1  <=1000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",250);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",750);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",1000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=10000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",2500);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",7500);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",10000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=100000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",25000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",75000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",100000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=1000000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",250000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",750000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",1000000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if  &mac_actual_1 <=10000000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",2500000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",7500000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",10000000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=100000000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",25000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",75000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",100000000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=1000000000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",250000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",750000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",1000000000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=10000000000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",2500000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",7500000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",10000000000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("  else if &mac_actual_1  <=100000000000 then do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",25000000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",75000000000);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",100000000000);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        ' An actual above 100000000000 is its own top bound, and a negative actual its own lowest
        ' bound, below a top bound of 0.
        sCode.Append("  else do;" & System.Environment.NewLine)
        ' Actual 200000000000 gives 0, 50000000000, 150000000000, 200000000000.
        sCode.Append("    call symput(""mac_b2"",&mac_actual_1*.25);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",&mac_actual_1*.75);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",&mac_actual_1);" & System.Environment.NewLine)
        sCode.Append("  end;" & System.Environment.NewLine)
        sCode.Append("end;" & System.Environment.NewLine)
        ' A negative actual such as -40 gives -40, -30, -10, 0, which keeps the four bounds in
        ' rising order.
        sCode.Append("else do;" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b1"",&mac_actual_1);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b2"",&mac_actual_1*.75);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b3"",&mac_actual_1*.25);" & System.Environment.NewLine)
        sCode.Append("    call symput(""mac_b4"",0);" & System.Environment.NewLine)
        sCode.Append("end;" & System.Environment.NewLine)
        sCode.Append("run;" & System.Environment.NewLine)
        sCode.Append("" & System.Environment.NewLine)

        ' reset=all clears any graphics options left from earlier steps before the device and size
        ' are set, and the statement is closed after the size.
        sCode.Append("goptions reset=all device=javaimg")
        If _gaugesize = "" Then
            sCode.Append(" vsize= 2.5 in" & _
                        " hsize= 2.5 in")
        Else
            sCode.Append(" vsize= " & _gaugesize & _
                         " hsize= " & _gaugesize)
        End If
        sCode.Append(";" & System.Environment.NewLine)
        sCode.Append("" & System.Environment.NewLine)

        ' The PROC GKPI statement holds only mode= and ends with its own semicolon. The chart
        ' statement follows on the next line.
        sCode.Append("proc gkpi")
        sCode.Append(" mode=")
        If _mode = "" Then
            sCode.Append("raised")
        Else
            sCode.Append(_mode)
        End If

        sCode.Append(";" & System.Environment.NewLine)
        ' Or evaluates all four comparisons, but they have no side effects, so this only chooses
        ' between the speedometer keyword and the custom type.
        If _charttype1 = "" Or _charttype1 = "speedometer full" Or _charttype1 = "speedometer half" Or _charttype1 = "speedometer quarter" Then
            sCode.Append(" speedometer")
        Else
            sCode.Append(" " & _charttype1)
        End If

        ' An actual variable takes precedence, and the literal ActualValue is used only when no
        ' variable is chosen.
        If Not _actual_var_1 = "" Then
            ' The macro reference is resolved when SAS runs the step, so it carries whatever the
            ' first DATA step stored.
            sCode.Append(" actual=&mac_actual_1")
        End If
        If _actual_var_1 = "" And Not ActualValue = "" Then
            sCode.Append(" actual=" & ActualValue)
        End If

        ' The four bounds form one space-separated list, and the closing parenthesis is written
        ' together with the fourth bound.
        sCode.Append(" bounds=(")
        If _bounds1 = "" Then
            sCode.Append("&mac_b1")
        Else
            sCode.Append(_bounds1)
        End If
        If _bounds2 = "" Then
            sCode.Append(" &mac_b2")
        Else
            sCode.Append(" " & _bounds2)
        End If
        If _bounds3 = "" Then
            sCode.Append(" &mac_b3")
        Else
            sCode.Append(" " & _bounds3)
        End If
        If _bounds4 = "" Then
            sCode.Append(" &mac_b4)")
        Else
            sCode.Append(" " & _bounds4 & ")")
        End If
        ' The slash separates the chart's required values from its options. Each option after it
        ' starts on its own line.
        sCode.Append(" / ")
        If Not _target_var_1 = "" Then
            sCode.Append(System.Environment.NewLine)
            sCode.Append(" target=&mac_target_1")
        End If
        ' The literal target is written as is, so "90" gives target=90.
        If _target_var_1 = "" And Not _targetvalue = "" Then
            sCode.Append(System.Environment.NewLine)
            sCode.Append(" target=" & _targetvalue)
        End If
        If Not _label1 = "" Then
            sCode.Append(System.Environment.NewLine)
            sCode.Append(" label='" & _label1.Replace("'", "''") & "'")
        End If
        ' Parts are written in the order f, h, c, each only when set. With only the default height
        ' set, the output is lfont=( h= 20 PT).
        If Not _label1font = "" Or Not _label1color = 0 Or Not _label1height = "" Then
            sCode.Append(" lfont=(")
            If Not _label1font = "" Then
                sCode.Append("f= '" & _label1font & "'")
            End If
            If Not _label1height = "" Then
                sCode.Append(" h= " & _label1height)
            End If
            If Not _label1color = 0 Then
                'Label1color
                Dim clr1 As Color = Color.FromArgb(_label1color)
                sCode.Append(" c= " + String.Format("cx{0}{1}{2}", clr1.R.ToString("x2"), clr1.G.ToString("x2"), clr1.B.ToString("x2")))
            End If
            sCode.Append(")")
        End If
        sCode.Append(System.Environment.NewLine)
        ' The colors option is always written with three entries, one per segment color property
        ' in order, mixing defaults and custom values as needed.
        sCode.Append(" colors=(")
        If _bounds1color = 0 Then
            sCode.Append("cxD06959 ") ' Red
        Else
            Dim clr1 As Color = Color.FromArgb(_bounds1color)
            sCode.Append(" " + String.Format("cx{0}{1}{2}", clr1.R.ToString("x2"), clr1.G.ToString("x2"), clr1.B.ToString("x2")))
        End If

        If _bounds2color = 0 Then
            sCode.Append(" cxF1DC63 ") 'Yellow
        Else
            Dim clr2 As Color = Color.FromArgb(_bounds2color)
            sCode.Append(" " + String.Format("cx{0}{1}{2}", clr2.R.ToString("x2"), clr2.G.ToString("x2"), clr2.B.ToString("x2")))
        End If

        If _bounds3color = 0 Then
            sCode.Append(" cx84AF5B ") 'Green
        Else
            Dim clr3 As Color = Color.FromArgb(_bounds3color)
            sCode.Append(" " + String.Format("cx{0}{1}{2}", clr3.R.ToString("x2"), clr3.G.ToString("x2"), clr3.B.ToString("x2")))
        End If
        sCode.Append(")")

        ' Only half and quarter add type=. "speedometer full" and an empty chart type add nothing
        ' here.
        If _charttype1 = "speedometer half" Then
            sCode.Append(System.Environment.NewLine)
            sCode.Append(" type= half")
        End If
        If _charttype1 = "speedometer quarter" Then
            sCode.Append(System.Environment.NewLine)
            sCode.Append(" type= quarter")
        End If
        ' bfont is built like lfont, with f, h and c in that order, but starts on a new line.
        If Not _boundsfont = "" Or Not _boundscolor = 0 Or Not _boundsheight = "" Then
            sCode.Append(System.Environment.NewLine)
            sCode.Append(" bfont=(")
            If Not _boundsfont = "" Then
                sCode.Append("f= '" & _boundsfont & "'")
            End If
            If Not _boundsheight = "" Then
                sCode.Append(" h= " & _boundsheight)
            End If
            If Not _boundscolor = 0 Then
                Dim clr2 As Color = Color.FromArgb(_boundscolor)
                sCode.Append(" c= " + String.Format("cx{0}{1}{2}", clr2.R.ToString("x2"), clr2.G.ToString("x2"), clr2.B.ToString("x2")))
            End If
            sCode.Append(")")
        End If

        ' afont is built the same way from the actual font, height and color.
        If Not _actualfont = "" Or Not _actualcolor = 0 Or Not _actualheight = "" Then 'font= color= height=
            sCode.Append(System.Environment.NewLine)
            sCode.Append(" afont=(")
            If Not _actualfont = "" Then
                sCode.Append("f= '" & _actualfont & "'")
            End If
            If Not _actualheight = "" Then
                sCode.Append(" h= " & _actualheight)
            End If
            If Not _actualcolor = 0 Then
                Dim clr2 As Color = Color.FromArgb(_actualcolor)
                sCode.Append(" c= " + String.Format("cx{0}{1}{2}", clr2.R.ToString("x2"), clr2.G.ToString("x2"), clr2.B.ToString("x2")))
            End If
            sCode.Append(")")
        End If

        ' No format= option is written when BoundsFormat is empty, even if a width or decimal is
        ' set.
        If Not _boundsformat = "" Then
            sCode.Append(System.Environment.NewLine)
            ' "W" writes a bare width.decimals format. Any other value is written as the format
            ' name followed by the width. An empty width means 8 and an empty decimal means 0. For
            ' example, "W" with nothing else gives '8.0', and "COMMA" with 12 and 2 gives
            ' 'COMMA12.2'.
            If _boundsformat = "W" Then
                sCode.Append(" format= '")
                If _boundsformatwidth = "" Then
                    sCode.Append("8.")
                End If
                If Not _boundsformatwidth = "" Then
                    sCode.Append(_boundsformatwidth & ".")
                End If
                If _boundsformatdecimal = "" Then
                    sCode.Append("0")
                End If
                If Not _boundsformatdecimal = "" Then
                    sCode.Append(_boundsformatdecimal)
                End If
                sCode.Append("'")
            End If
            ' "COMMA" with an empty width and decimal 2 gives format= 'COMMA8.2'. The format name
            ' is written unchanged inside the quotes.
            If Not _boundsformat = "W" Then
                sCode.Append(" format= '" & _boundsformat)
                If _boundsformatwidth = "" Then
                    sCode.Append("8.")
                End If
                If Not _boundsformatwidth = "" Then
                    sCode.Append(_boundsformatwidth & ".")
                End If
                If _boundsformatdecimal = "" Then
                    sCode.Append("0")
                End If
                If Not _boundsformatdecimal = "" Then
                    sCode.Append(_boundsformatdecimal)
                End If
                sCode.Append("'")
            End If
        End If

        ' This semicolon ends the chart statement after every option has been added.
        sCode.Append(";" & System.Environment.NewLine)

        ' The footnote is its own statement inside the procedure, written after the chart
        ' statement and before RUN.
        If Not _footnote1text = "" Then
            sCode.Append(" footnote1 ")
            ' Options come before the quoted text. With only height "12pt" set, the line reads
            ' footnote1  h= 12pt 'Text'; and an empty font and zero color add nothing.
            If Not _footnote1font = "" Or Not _footnote1color = 0 Or Not _footnote1height = "" Then
                If Not _footnote1font = "" Then
                    sCode.Append("f= '" & _footnote1font & "'")
                End If
                If Not _footnote1height = "" Then
                    sCode.Append(" h= " & _footnote1height)
                End If
                If Not _footnote1color = 0 Then
                    Dim clr2 As Color = Color.FromArgb(_footnote1color)
                    sCode.Append(" c= " + String.Format("cx{0}{1}{2}", clr2.R.ToString("x2"), clr2.G.ToString("x2"), clr2.B.ToString("x2")))
                End If

            End If
            sCode.Append(" '" & _footnote1text.Replace("'", "''") & "';")

            sCode.Append(System.Environment.NewLine)
        End If
        ' RUN makes the procedure draw the gauge, and QUIT then ends PROC GKPI.
        sCode.Append("RUN;" & System.Environment.NewLine)
        sCode.Append("QUIT;" & System.Environment.NewLine)
        sCode.Append("" & System.Environment.NewLine)

        Return sCode.ToString
    End Function


End Class
