''' <summary>
''' One value of a settings page: its caption, a track bar and a number box kept in step, the unit
''' and the range text. The track bar holds the stored value, the number box shows it divided by
''' CNTScale with CNumPoint decimals. 百分比显示 also shows the value as a share of
''' CTrackValue_init in CUnit_init, 显示时间 shows it as a time.
''' </summary>
Public Class MyControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' ShowValue picks its LblValue text by this value; 正常显示, like any value that is not one of the
    ''' other two, leaves LblValue empty.
    ''' </summary>
    Public Enum CVType
        正常显示 = 0
        百分比显示 = 1
        显示时间 = 2
    End Enum

    ''' <summary>Raised whenever the value changes, from the track bar, the number box or CTrackValue.</summary>
    Public Event myTrackBar1_ValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Holds the stored value; SetRange keeps its bounds at the number box's bounds times mNTScale,
    ''' so every value it takes divides back into the number box's range.
    ''' </summary>
    Private WithEvents myTrackBar1 As New TrackBar
    ''' <summary>
    ''' Shows the stored value divided by mNTScale; a change here is written back to the track bar,
    ''' and only the track bar's change raises the event.
    ''' </summary>
    Private WithEvents myNumeric1 As New NumericUpDown
    Private LblName As New Label
    Private LblUnit As New Label
    Private LblValue As New Label
    Private LblRange As New Label

    ''' <summary>
    ''' Starts at 1, so stored and shown values are the same until CNTScale is set.
    ''' </summary>
    Private mNTScale As Long = 1
    ''' <summary>
    ''' This and the next two are offsets from the left positions that New lays out; 0 leaves each
    ''' part where New puts it.
    ''' </summary>
    Private mNumRightMove As Integer
    Private mTrackBarRightMove As Integer
    Private mRangeRightMove As Long
    Private mTrackValue_init As Double
    Private mUnit_init As String = ""
    Private mViewStyle As CVType

    ''' <summary>
    ''' Places the parts in one 600 by 28 row (caption 0, track bar 150, number box 325, unit 397,
    ''' value 425, range 515), then runs SetRange so the track bar starts with the number box's
    ''' default range.
    ''' </summary>
    Public Sub New()
        ' AutoSize is off so that the 26-pixel height set below is kept.
        myTrackBar1.AutoSize = False
        myTrackBar1.TickStyle = TickStyle.None
        myTrackBar1.SetBounds(150, 0, 170, 26)
        myNumeric1.SetBounds(325, 3, 70, 20)
        LblName.SetBounds(0, 6, 150, 18)
        LblUnit.SetBounds(397, 6, 25, 18)
        LblValue.SetBounds(425, 6, 0, 18)
        LblValue.AutoSize = True
        ' The name lets callers find this label with Controls("LblValue").
        LblValue.Name = "LblValue"
        LblRange.SetBounds(515, 6, 85, 18)
        Controls.AddRange(New Control() {LblName, myTrackBar1, myNumeric1, LblUnit, LblValue, LblRange})
        Size = New Size(600, 28)
        SetRange()
    End Sub

    Public Property CName() As String
        Get
            Return LblName.Text
        End Get
        Set(ByVal value As String)
            LblName.Text = value
        End Set
    End Property

    Public Property CUnit() As String
        Get
            Return LblUnit.Text
        End Get
        Set(ByVal value As String)
            LblUnit.Text = value
        End Set
    End Property

    Public Property CRange() As String
        Get
            Return LblRange.Text
        End Get
        Set(ByVal value As String)
            LblRange.Text = value
        End Set
    End Property

    ''' <summary>Stored value per unit of the number box.</summary>
    Public Property CNTScale() As Long
        Get
            Return mNTScale
        End Get
        Set(ByVal value As Long)
            ' Each setting that feeds SetRange reapplies it: with CNumMin 80, CNumMax 120,
            ' CNumIncrement 1 and CNTScale 10 the track bar runs 800 to 1200 with a small change
            ' of 10.
            mNTScale = value
            SetRange()
        End Set
    End Property

    Public Property CNumMax() As Integer
        Get
            Return myNumeric1.Maximum
        End Get
        Set(ByVal value As Integer)
            myNumeric1.Maximum = value
            SetRange()
        End Set
    End Property

    Public Property CNumMin() As Integer
        Get
            Return myNumeric1.Minimum
        End Get
        Set(ByVal value As Integer)
            myNumeric1.Minimum = value
            SetRange()
        End Set
    End Property

    Public Property CNumIncrement() As Integer
        Get
            Return myNumeric1.Increment
        End Get
        Set(ByVal value As Integer)
            myNumeric1.Increment = value
            SetRange()
        End Set
    End Property

    Public Property CNumPoint() As Integer
        Get
            Return myNumeric1.DecimalPlaces
        End Get
        Set(ByVal value As Integer)
            ' The decimals change only how the number box shows its value, so SetRange is not
            ' rerun.
            myNumeric1.DecimalPlaces = value
        End Set
    End Property

    Public Property CNumRightMove() As Integer
        Get
            Return mNumRightMove
        End Get
        Set(ByVal value As Integer)
            mNumRightMove = value
            ' The unit and value labels follow the number box: a move of 20 puts the box at 345,
            ' the unit at 417 and the value at 445.
            myNumeric1.Left = 325 + value
            LblUnit.Left = myNumeric1.Right + 2
            LblValue.Left = LblUnit.Right + 3
        End Set
    End Property

    Public Property CTrackBarRightMove() As Integer
        Get
            Return mTrackBarRightMove
        End Get
        Set(ByVal value As Integer)
            mTrackBarRightMove = value
            myTrackBar1.Left = 150 + value
        End Set
    End Property

    Public Property CRangeRightMove() As Long
        Get
            Return mRangeRightMove
        End Get
        Set(ByVal value As Long)
            mRangeRightMove = value
            LblRange.Left = 515 + value
        End Set
    End Property

    ''' <summary>The stored value. One outside the range is refused, as the track bar refuses it.</summary>
    Public Property CTrackValue() As Long
        Get
            Return myTrackBar1.Value
        End Get
        Set(ByVal value As Long)
            ' A new value raises the track bar's ValueChanged, which updates the number box and
            ' the label and raises myTrackBar1_ValueChange.
            myTrackBar1.Value = value
        End Set
    End Property

    ''' <summary>The base that 百分比显示 takes 100 % of.</summary>
    Public Property CTrackValue_init() As Double
        Get
            Return mTrackValue_init
        End Get
        Set(ByVal value As Double)
            mTrackValue_init = value
            ' ShowValue reruns here and in the two setters below, so LblValue follows each change
            ' of base, unit or style.
            ShowValue()
        End Set
    End Property

    Public Property CUnit_init() As String
        Get
            Return mUnit_init
        End Get
        Set(ByVal value As String)
            mUnit_init = value
            ShowValue()
        End Set
    End Property

    Public Property CViewStyle() As CVType
        Get
            Return mViewStyle
        End Get
        Set(ByVal value As CVType)
            mViewStyle = value
            ShowValue()
        End Set
    End Property

    Private Sub SetRange()
        myTrackBar1.Minimum = myNumeric1.Minimum * mNTScale
        myTrackBar1.Maximum = myNumeric1.Maximum * mNTScale
        myTrackBar1.SmallChange = myNumeric1.Increment * mNTScale
    End Sub

    Private Sub ShowValue()
        Select Case mViewStyle
            Case CVType.百分比显示
                ' Uses the number box value, in shown units: a box at 110 with a base of 230 and
                ' unit V gives 110 × 230 / 100 = 253, shown as 253V; 0.## drops trailing zeros.
                LblValue.Text = Format(myNumeric1.Value * mTrackValue_init / 100, "0.##") & mUnit_init
            Case CVType.显示时间
                ' Passes the stored value with 1/mNTScale as the size of one step: 125 stored at
                ' scale 2 gives DisTime(125, 0.5), which reads 1min 2.5s.
                LblValue.Text = DisTime(myTrackBar1.Value, 1 / mNTScale)
            Case Else
                LblValue.Text = ""
        End Select
    End Sub

    Private Sub myTrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTrackBar1.ValueChanged
        ' Set before ShowValue, since the percentage reads the number box. The box's own
        ' ValueChanged writes value × mNTScale back, the value the track bar already holds, so no
        ' second change is raised and the round trip ends.
        myNumeric1.Value = myTrackBar1.Value / mNTScale
        ShowValue()
        RaiseEvent myTrackBar1_ValueChange(Me, e)
    End Sub

    Private Sub myNumeric1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles myNumeric1.ValueChanged
        ' A change typed or stepped in the number box reaches callers only through this line, by
        ' way of the track bar's ValueChanged.
        myTrackBar1.Value = myNumeric1.Value * mNTScale
    End Sub
End Class
