' Holds the axis selection and values that the IAxis operations send, the labels they refresh, and
' the flags that coordinate them. DevNumber, Dev, Dist, Dir and Speed choose the axes and values
' each command carries, while CurPos and Limit are the labels it updates. Acc_Flg, WR_Doing and
' WR_Move_Stp coordinate re-entrant calls, and WaitTimer counts the seconds Wait_Ready compares
' with the I/O timeout.
Imports System.Threading

Public Class IAxis

    Dim m_DevNumber As Integer          ' 軸番号（m_DevNumber）
    Dim m_Unit As String                ' 単位(Unit)
    ''' <summary>
    ''' Nothing means no list, and DevNumber 0 then addresses all Dev_Num axes in Mode 0. The Dev
    ''' setter ignores Nothing, so a list once set stays in use.
    ''' </summary>
    Dim m_Dev() As Integer              ' 軸番号範囲指定
    Dim m_ModeType As Integer           ' 動作モード
    Dim m_Dist() As Integer            ' 相対移動距離
    Dim m_Dir() As Boolean              ' 移動方向
    Dim m_Speed(,) As Integer           ' 速度
    Dim m_Hold() As Boolean             ' ﾌｨｰﾄﾞﾎｰﾙﾄﾞ
    Dim m_CurPos() As Label             ' 現在位置表示Lable
    Dim m_Limit() As Label              ' Limit表示Label
    ''' <summary>
    ''' Busy flag. Check_2Acc sets it, and the Finally block of every public operation that took it
    ''' clears it; an operation that Check_2Acc refuses leaves it set.
    ''' </summary>
    Dim Acc_Flg As Boolean
    ''' <summary>
    ''' True only while Wait_Ready runs; the two stop methods check it and then set WR_Move_Stp so
    ''' the running wait sends the emergency stop. Wait_Ready's Finally clears both.
    ''' </summary>
    Public WR_Doing As Boolean      '####260620
    Public WR_Move_Stp As Boolean   '####260620
    Dim WaitSeconds As Integer
    ''' <summary>
    ''' A Forms timer raises Tick on the UI thread, so WaitSeconds advances only while messages are
    ''' pumped, here through the DoEvents calls in the wait loop.
    ''' </summary>
    Private WithEvents WaitTimer As New System.Windows.Forms.Timer

    Private Sub Class_Initialize()
        ' -1 is not 0, so until DevNumber is set the Make_Pra helpers address the single axis -1.
        m_DevNumber = -1
        Unit = "Pulse"
        m_Dev = Nothing
        Acc_Flg = False
        WaitTimer.Interval = 1000
    End Sub

    Public Sub New()
        Class_Initialize()
    End Sub


    '####### プロパティ定義で軸番号を設定 ######## 
    Public Property DevNumber() As Integer
        Get
            DevNumber = m_DevNumber
        End Get
        Set(ByVal Value As Integer)
            ' Values of 99 or more in absolute value are ignored and the previous number stays.
            If Math.Abs(Value) < 99 Then
                m_DevNumber = Value
            End If
        End Set
    End Property

    '#### プロパティ定義で動作モードを設定　####
    Public Property ModeType() As Object
        Get
            ModeType = m_ModeType
        End Get
        Set(ByVal Value As Object)
            ' The backing field is an Integer, so the value is converted implicitly; text that is
            ' not a number throws.
            m_ModeType = Value
        End Set
    End Property

    ' プロパティ定義で単位を設定　####
    Public Property Unit() As String
        Get
            Unit = m_Unit
        End Get
        Set(ByVal Value As String)
            m_Unit = Value
        End Set
    End Property

    '#### プロパティ定義で軸指定を設定 ####
    '　軸番号指定
    Public Property Dev() As Integer()
        Get
            Dev = m_Dev
        End Get
        Set(ByVal Value As Integer())
            If Value Is Nothing = False Then
                m_Dev = Value
            End If
        End Set
    End Property

    Public Property Dist() As Integer()
        Get
            Dist = m_Dist
        End Get
        Set(ByVal Value As Integer())
            If Value Is Nothing = False Then
                m_Dist = Value
            End If
        End Set
    End Property

    Public Property Dir() As Boolean()
        Get
            Dir = m_Dir
        End Get
        Set(ByVal Value As Boolean())
            If Value Is Nothing = False Then
                m_Dir = Value
            End If
        End Set
    End Property

    Public Property Speed() As Integer(,)
        Get
            Speed = m_Speed
        End Get
        Set(ByVal Value As Integer(,))
            If Value Is Nothing = False Then
                m_Speed = Value
            End If
        End Set
    End Property

    Public Property Hold() As Boolean()
        Get
            Hold = m_Hold
        End Get
        Set(ByVal Value As Boolean())
            If Value Is Nothing = False Then
                m_Hold = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CurPos needs a label at every index Wait_Ready and EndProc write: 0 to Dev_Num - 1 when
    ''' DevNumber is 0, DevNumber - 1 otherwise.
    ''' </summary>
    Public Property CurPos() As Label()
        Get
            CurPos = m_CurPos
        End Get
        Set(ByVal Value As Label())
            If Value Is Nothing = False Then
                m_CurPos = Value
            End If
        End Set
    End Property

    Public Property Limit() As Label()
        Get
            Limit = m_Limit
        End Get
        Set(ByVal Value As Label())
            If Value Is Nothing = False Then
                m_Limit = Value
            End If
        End Set
    End Property

    ' 連続したコマンドの実行を抑制するファンクション
    Private Function Check_2Acc() As Boolean
        ' Test-and-set: a clear flag is set and True returned; a set flag returns False and stays
        ' set, which refuses calls re-entering through DoEvents.
        If Acc_Flg = True Then
            Return False
        Else
            Acc_Flg = True
            Return True
        End If
    End Function

    Private Sub WaitTimer_Tick(eventSender As Object, eventArgs As EventArgs) Handles WaitTimer.Tick
        WaitSeconds = WaitSeconds + 1
    End Sub

End Class
