' Defines shared numeric codes for controllers, axes, trigger modes, divide ratios, interfaces,
' purge kinds, options and message IDs, plus helpers that read a Q? status reply. The parsing
' functions take a fixed-width reply string and cut out a coordinate field or a status character
' at positions chosen by axis count, axis number or ACK number. Each parser first checks the reply
' against a minimum length and returns "0" if it is shorter. The generic parsers get that minimum
' from Get_Qlen or Get_Opt_Qlen, so those helpers and the parse offsets must be changed together.
Option Strict Off
Option Explicit On

Module MarkCOM
	
	'コントローラコード取得
	Public Const Mk102 As Short = 10
	''' <summary>
	''' Controller codes are not declared in value order (FN501 to FN503 = 73 to 75 follow Pt01 =
	''' 90, and Sh302 to RMC102 = 30 to 34 come last), but every value is distinct, so code that
	''' branches on them must go by value and keep them unique.
	''' </summary>
	Public Const Mk102M5P As Short = 11
	Public Const MN5D As Short = 12
	Public Const Mk202Sp As Short = 20
	Public Const Mk202Am As Short = 21
	Public Const Sh202Am As Short = 22
	Public Const Mk204Sp As Short = 40
	Public Const Mk204SpMs As Short = 41
	Public Const Mk204Am As Short = 42
	Public Const Mk204AmMs As Short = 43
	Public Const Sh204Ms As Short = 44
	Public Const Cg522R As Short = 52
	Public Const Cg532R As Short = 53
	Public Const Cg602R As Short = 62
	Public Const Mk503 As Short = 70
	Public Const Mk501 As Short = 71
	Public Const Fnk502 As Short = 72
	Public Const OM2F As Short = 80
	Public Const OM2G As Short = 81
	Public Const OM4F As Short = 82
	Public Const OM4G As Short = 83
	Public Const Pt01 As Short = 90
	Public Const FN501 As Short = 73
	Public Const FN502 As Short = 74
	Public Const FN503 As Short = 75
	Public Const Sh302 As Short = 30
	Public Const Sh304 As Short = 31
	Public Const Bs302 As Short = 32
	Public Const Bs304 As Short = 33
	Public Const RMC102 As Short = 34
	
	'軸,テーブル,ステージコード取得
	Public Const Ax1 As Short = 1
	''' <summary>
	''' Ax1 to Ax4 select fields in the parsers below; AxW = 0 and any other unmatched value fall
	''' into their final Else branch and read the first (X) field. Rg1 and Rg2 reuse the values 1
	''' and 2, so they cannot be told apart from Ax1 and Ax2 by value alone.
	''' </summary>
	Public Const Ax2 As Short = 2
	Public Const Ax3 As Short = 3
	Public Const Ax4 As Short = 4
	Public Const AxW As Short = 0
	Public Const Rg1 As Short = 1
	Public Const Rg2 As Short = 2
	
	'原点出力トリガモード,分解能定数
	Public Const TrgTim As Short = 1
	''' <summary>
	''' TrgTim to TrgOut are the consecutive codes 1 to 4. Each Div constant equals the ratio it
	''' names, so it can be used directly as a number; Div16 is declared last but sits between Div10
	''' and Div20 in value.
	''' </summary>
	Public Const TrgPls As Short = 2
	Public Const TrgStp As Short = 3
	Public Const TrgOut As Short = 4
	Public Const Div1 As Short = 1
	Public Const Div2 As Short = 2
	Public Const Div4 As Short = 4
	Public Const Div5 As Short = 5
	Public Const Div8 As Short = 8
	Public Const Div10 As Short = 10
	Public Const Div20 As Short = 20
	Public Const Div40 As Short = 40
	Public Const Div80 As Short = 80
	Public Const Div16 As Short = 16
	
	'I/F定数
	Public Const InV As Short = 1
	''' <summary>
	''' Interface codes run consecutively from 1 (InV) to 12 (InS).
	''' </summary>
	Public Const InP As Short = 2
	Public Const InD As Short = 3
	Public Const InM As Short = 4
	Public Const InA As Short = 5
	Public Const InO As Short = 6
	Public Const InW As Short = 7
	Public Const InK As Short = 8
	Public Const InE As Short = 9
	Public Const InB As Short = 10
	Public Const InN As Short = 11
	Public Const InS As Short = 12
	
	'パージ種類
	Public Const PgR As Short = 1
	''' <summary>
	''' Purge kinds run consecutively from 1 (PgR) to 11 (PgT1).
	''' </summary>
	Public Const PgH As Short = 2
	Public Const PgP As Short = 3
	Public Const PgS As Short = 4
	Public Const PgE As Short = 5
	Public Const PgU0 As Short = 6
	Public Const PgU1 As Short = 7
	Public Const PgC0 As Short = 8
	Public Const PgC1 As Short = 9
	Public Const PgT0 As Short = 10
	Public Const PgT1 As Short = 11
	
	'オプション定数
	Public Const PgN1 As Short = 1
	''' <summary>
	''' PgN1/PgN2 and fPg/fMe both use the values 1 and 2, so which set a stored value belongs to
	''' depends on where it is used.
	''' </summary>
	Public Const PgN2 As Short = 2
	Public Const fPg As Short = 1
	Public Const fMe As Short = 2
	
	''' <summary>
	''' UpL and DwL are 0 and 1.
	''' </summary>
	Public Const UpL As Short = 0
	Public Const DwL As Short = 1
	
	'GetMessage,eMessage定数
	Public Const mNone As Short = 0
	''' <summary>
	''' Message IDs run consecutively from 0 (mNone) to 93. The per-axis groups keep a fixed stride,
	''' for example mSpeed1S/F/R = 2, 3, 4 and mSpeed2S = 5, so the ID for axis n can be derived
	''' from axis 1 only where the group is laid out evenly.
	''' </summary>
	Public Const mSpeedSel As Short = 1
	Public Const mSpeed1S As Short = 2
	Public Const mSpeed1F As Short = 3
	Public Const mSpeed1R As Short = 4
	Public Const mSpeed2S As Short = 5
	Public Const mSpeed2F As Short = 6
	Public Const mSpeed2R As Short = 7
	Public Const mSpeed3S As Short = 8
	Public Const mSpeed3F As Short = 9
	Public Const mSpeed3R As Short = 10
	Public Const mSpeed4S As Short = 11
	Public Const mSpeed4F As Short = 12
	Public Const mSpeed4R As Short = 13
	Public Const mAxis As Short = 14
	Public Const mInterface As Short = 15
	Public Const mBaudrate As Short = 16
	Public Const mDelimit As Short = 17
	Public Const mGPIBaddr As Short = 18
	Public Const mStage1Unit As Short = 19
	Public Const mStage2Unit As Short = 20
	Public Const mStage3Unit As Short = 21
	Public Const mStage4Unit As Short = 22
	Public Const mDivide1M1 As Short = 23
	Public Const mDivide1M2 As Short = 24
	Public Const mDivide2M1 As Short = 25
	Public Const mDivide2M2 As Short = 26
	Public Const mDivide3M1 As Short = 27
	Public Const mDivide3M2 As Short = 28
	Public Const mDivide4M1 As Short = 29
	Public Const mDivide4M2 As Short = 30
	Public Const mDivide1 As Short = 31
	Public Const mDivide2 As Short = 32
	Public Const mDivide3 As Short = 33
	Public Const mDivide4 As Short = 34
	Public Const mStep1 As Short = 35
	Public Const mStep2 As Short = 36
	Public Const mStep3 As Short = 37
	Public Const mStep4 As Short = 38
	Public Const mBaseRate1 As Short = 39
	Public Const mBaseRate2 As Short = 40
	Public Const mBaseRate3 As Short = 41
	Public Const mBaseRate4 As Short = 42
	Public Const mTrgLev As Short = 43
	Public Const mLsLev1 As Short = 44
	Public Const mLsLev2 As Short = 45
	Public Const mLsLev3 As Short = 46
	Public Const mLsLev4 As Short = 47
	Public Const mMove1 As Short = 48
	Public Const mMove2 As Short = 49
	Public Const mMove3 As Short = 50
	Public Const mMove4 As Short = 51
	Public Const mPosOut As Short = 52
	Public Const mTrgWidth As Short = 53
	Public Const mModeSel As Short = 54
	Public Const mOrigin1 As Short = 55
	Public Const mOrigin2 As Short = 56
	Public Const mOrigin3 As Short = 57
	Public Const mOrigin4 As Short = 58
	Public Const mOrg1Sel As Short = 59
	Public Const mOrg2Sel As Short = 60
	Public Const mOrg3Sel As Short = 61
	Public Const mOrg4Sel As Short = 62
	Public Const mOrg1S As Short = 63
	Public Const mOrg1F As Short = 64
	Public Const mOrg1R As Short = 65
	Public Const mOrg2S As Short = 66
	Public Const mOrg2F As Short = 67
	Public Const mOrg2R As Short = 68
	Public Const mOrg3S As Short = 69
	Public Const mOrg3F As Short = 70
	Public Const mOrg3R As Short = 71
	Public Const mOrg4S As Short = 72
	Public Const mOrg4F As Short = 73
	Public Const mOrg4R As Short = 74
	Public Const mCommAck As Short = 75
	Public Const mCont1 As Short = 76
	Public Const mCont2 As Short = 77
	Public Const mCont3 As Short = 78
	Public Const mCont4 As Short = 79
	Public Const mInPos1 As Short = 80
	Public Const mInPos2 As Short = 81
	Public Const mInPos3 As Short = 82
	Public Const mInPos4 As Short = 83
	Public Const mRatB1 As Short = 84
	Public Const mRatA1 As Short = 85
	Public Const mRatB2 As Short = 86
	Public Const mRatA2 As Short = 87
	Public Const mRatB3 As Short = 88
	Public Const mRatA3 As Short = 89
	Public Const mRatB4 As Short = 90
	Public Const mRatA4 As Short = 91
	Public Const mRigidLev1 As Short = 92
	Public Const mRigidLev2 As Short = 93
	
	''' <summary>
	''' Returns "-" only for negative values; zero gives "+". The ByRef argument is only read.
	''' </summary>
	Public Function GetAxisDir(ByRef Value As Integer) As String
		If Value < 0 Then
			GetAxisDir = "-"
		Else
			GetAxisDir = "+"
		End If
	End Function
	
	''' <summary>
	''' Returns the sign text as Object; False maps to "-" and True to "+".
	''' </summary>
	Public Function GetAxisDir2(ByRef Value As Boolean) As Object
		If Value = False Then
			GetAxisDir2 = "-"
		Else
			GetAxisDir2 = "+"
		End If
	End Function
	
	''' <summary>
	''' Uses the same test as GetAxisDir on a Double; negative zero and NaN both fail "&lt; 0" and
	''' so give "+".
	''' </summary>
	Public Function GetAxisDir3(ByRef Value As Double) As String
		If Value < 0 Then
			GetAxisDir3 = "-"
		Else
			GetAxisDir3 = "+"
		End If
	End Function
	
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''' 機能      : SYNRMC内　座標値を読み込む
	'''' 返り値    : Q?([M,D]xxxxxxx)
	''''             xxxxxxxは座標値で単位は１PLS
	'''' 機能説明  : 座標値を１パルス単位で読み込む
	'''' 使用方法  : SYNRMC内　座標値を読み込む
	''''             Q? 1<CR>
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function inRMCGet_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		
		' A reply shorter than 21 characters returns "0", the same text a stopped stage reports in
		' the status parser below.
		If Len(Qstatus) < 21 Then
			inRMCGet_Coordinate_Value = "0"
			Exit Function
		End If
		
		Dim j As Short
		
		' Axis numbers above Ax2 return "0". Ax2 reads the 7 characters from position 9, and
		' anything else (Ax1, AxW, zero or negative) reads positions 1 to 7. The two fields are
		' spaced 8 apart, leaving one character between them.
		If (Axes > Ax2) Then
			inRMCGet_Coordinate_Value = "0"
			Exit Function
		ElseIf (Axes = Ax2) Then
			j = 9
		Else
			j = 1
		End If
		
		inRMCGet_Coordinate_Value = Mid(Qstatus, j, 7)
		
	End Function
	
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''' 機能      : SYNRMC内　ステージの状態を読み込む
	'''' 返り値    : Q? (x)
	''''             x は状態を表し以下の値をとります。
	''''             「0」：待機中(STOP)
	''''             「1」：原点復帰中
	''''             「2」：定速駆動中
	''''             「3」：加速中
	''''             「4」：減速中
	'''' 機能説明  : 実行状態を読み込む
	'''' 使用方法  : SYNRMC内　ステージの状態を読み込む
	''''             Q? 1<CR>
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function inRMCGet_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		
		If Len(Qstatus) < 21 Then
			inRMCGet_Stage_Status = "0"
			Exit Function
		End If
		
		Dim j As Short
		
		' ACK 1 reads position 17, ACK 2 position 19, and any other number position 21. That last
		' one is the final character of the 21-character minimum, so the length check guarantees
		' all three positions exist.
		If ACKNumber = 1 Then
			j = 17
		ElseIf ACKNumber = 2 Then
			j = 19
		Else
			j = 21
		End If
		
		inRMCGet_Stage_Status = Mid(Qstatus, j, 1)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : Mkr2ライン制御用　座標値を読み込む
	'''' 返り値    : 座標値
	''''             xxxxxxxは座標値で単位は１PLS
	'''' 機能説明  : 座標値を１パルス単位で読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function in2Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		
		' This layout uses 10-character coordinate fields spaced 11 apart, followed by status
		' characters, so the reply must be at least 27 characters long.
		If Len(Qstatus) < 27 Then
			in2Get_Coordinate_Value = "0"
			Exit Function
		End If
		
		Dim j As Short
		
		If (Axes > Ax2) Then    '軸位置が範囲外なら
			in2Get_Coordinate_Value = "0"
			Exit Function
		ElseIf (Axes = Ax2) Then  'Y軸指定なら
			j = 12
		Else                    'X.Z.W軸指定なら
			j = 1
		End If
		
		' For Axes = Ax2 this reads positions 12 to 21; otherwise it reads 1 to 10.
		in2Get_Coordinate_Value = Mid(Qstatus, j, 10)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : Mkr2ライン制御用　ステージの状態を読み込む
	'''' 返り値    : ステージの状態
	''''             x は状態を表し以下の値をとります。
	''''             「0」：待機中(STOP)
	''''             「1」：原点復帰中
	''''             「2」：定速駆動中
	''''             「3」：加速中
	''''             「4」：減速中
	'''' 機能説明  : 実行状態を読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function in2Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		
		If Len(Qstatus) < 27 Then
			in2Get_Stage_Status = "0"
			Exit Function
		End If
		
		' Status characters sit at 23, 25 and 27, right after the second coordinate field ends at
		' 21. Any ACK number other than 1 or 2 reads 27.
		Dim i As Short
		
		'ACK番号からステージの状態を読み込むポジションを取得
		If (ACKNumber = 1) Then
			i = 23
		ElseIf (ACKNumber = 2) Then
			i = 25
		Else    '質問対象ACK番号がCONT2の場合
			i = 27
		End If
		
		in2Get_Stage_Status = Mid(Qstatus, i, 1)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : 座標値を読み込む
	'''' 返り値    : 座標値
	''''             xxxxxxxは座標値で単位は１PLS
	'''' 機能説明  : 座標値を１パルス単位で読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function in4Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		
		' Four 10-character fields start at 1, 12, 23 and 34 (step 11), and the status characters
		' follow at 45, 47 and 49, which gives the 49-character minimum.
		If Len(Qstatus) < 49 Then
			in4Get_Coordinate_Value = "0"
			Exit Function
		End If
		
		Dim j As Short
		
		'軸指定番号を確認して、応答文字列Qstatusのどの位置から記録を取り出すかを取得
		If (Axes = Ax4) Then    'W軸指定なら
			j = 34
		ElseIf (Axes = Ax3) Then   'Z軸指定なら
			j = 23
		ElseIf (Axes = Ax2) Then   'Y軸指定なら
			j = 12
		Else                       'X軸指定なら
			j = 1
		End If
		
		in4Get_Coordinate_Value = Mid(Qstatus, j, 10)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : ステージの状態を読み込む
	'''' 返り値    : ステージの状態
	''''             x は状態を表し以下の値をとります。
	''''             「0」：待機中(STOP)
	''''             「1」：原点復帰中
	''''             「2」：定速駆動中
	''''             「3」：加速中
	''''             「4」：減速中
	'''' 機能説明  : 実行状態を読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function in4Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		
		If Len(Qstatus) < 49 Then
			in4Get_Stage_Status = "0"
			Exit Function
		End If
		
		Dim i As Short
		
		'ACK番号からステージの状態を読み込むポジションを取得
		If (ACKNumber = 1) Then   'AC
			i = 45
		ElseIf (ACKNumber = 2) Then    '軸
			i = 47
		Else    'ACK番号がCONT4の場合
			i = 49
		End If
		
		in4Get_Stage_Status = Mid(Qstatus, i, 1)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : 座標値を読み込む
	'''' 返り値    : 座標値
	''''             xxxxxxxは座標値で単位は１PLS
	'''' 機能説明  : 座標値を１パルス単位で読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function inGet_Coordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String
		
		' Works like in4Get_Coordinate_Value, but the required length depends on AxesNum. Axis is
		' not checked against AxesNum: with a 16-character one-axis reply and Axis = Ax4, Mid
		' starts at 34, beyond the end, and returns an empty string.
		Dim j As Short
		Dim vntQlen As Short
		
		vntQlen = Get_Qlen(AxesNum)
		
		If Len(Qstatus) < vntQlen Then
			inGet_Coordinate_Value = "0"
			Exit Function
		End If
		
		'軸指定番号を確認して、応答文字列Qstatusのどの位置から記録を取り出すかを取得
		If (Axis = Ax4) Then    'W軸指定なら
			j = 34
		ElseIf (Axis = Ax3) Then   'Z軸指定なら
			j = 23
		ElseIf (Axis = Ax2) Then   'Y軸指定なら
			j = 12
		Else                       'X軸指定なら
			j = 1
		End If
		
		inGet_Coordinate_Value = Mid(Qstatus, j, 10)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : ステージの状態を読み込む
	'''' 返り値    : ステージの状態
	''''             x は状態を表し以下の値をとります。
	''''             「0」：待機中(STOP)
	''''             「1」：原点復帰中
	''''             「2」：定速駆動中
	''''             「3」：加速中
	''''             「4」：減速中
	'''' 機能説明  : 実行状態を読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function inGet_Stage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
		
		' For N axes the coordinates take 11*N - 1 characters, and the status characters are at
		' 11*N + 1, +3 and +5. For example, N = 3 gives 34, 36 and 38, and N = 1 gives 12, 14 and
		' 16.
		Dim i As Short
		Dim vntQlen As Short
		
		vntQlen = Get_Qlen(AxesNum)
		
		If Len(Qstatus) < vntQlen Then
			inGet_Stage_Status = "0"
			Exit Function
		End If
		
		'ACK番号からステージの状態を読み込むポジションを取得
		If (AxesNum = 4) Then
			If (ACKNumber = 1) Then   'AC
				i = 45
			ElseIf (ACKNumber = 2) Then    '軸
				i = 47
			Else    'ACK番号がCONT4の場合
				i = 49
			End If
		ElseIf (AxesNum = 3) Then
			If (ACKNumber = 1) Then   'AC
				i = 34
			ElseIf (ACKNumber = 2) Then    '軸
				i = 36
			Else    'ACK番号がCONT3の場合
				i = 38
			End If
		ElseIf (AxesNum = 2) Then
			If (ACKNumber = 1) Then   'AC
				i = 23
			ElseIf (ACKNumber = 2) Then    '軸
				i = 25
			Else    'ACK番号がCONT2の場合
				i = 27
			End If
		Else
			' Any AxesNum other than 2 to 4 uses the one-axis positions. For values other than 1,
			' Get_Qlen returns 0, so the length check accepts any string, and Mid on a too-short
			' reply returns "" or a partial result.
			If (ACKNumber = 1) Then   'AC
				i = 12
			ElseIf (ACKNumber = 2) Then    '軸
				i = 14
			Else    'ACK番号がCONT1の場合
				i = 16
			End If
		End If
		
		inGet_Stage_Status = Mid(Qstatus, i, 1)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''' 機能      : Qlen設定
	'''' 機能説明  : Q?コマンドのコメント長を設定する
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Function Get_Qlen(ByRef AxesNum As Short) As Short
		
		' The minimum length is 11*N + 5, which ends exactly on the third status character: 4
		' gives 49, 3 gives 38, 2 gives 27 and 1 gives 16. Any other count gives 0, which turns
		' off the callers' length check. The ByRef argument is only read.
		If (AxesNum = 4) Then
			Get_Qlen = 49
		ElseIf (AxesNum = 3) Then
			Get_Qlen = 38
		ElseIf (AxesNum = 2) Then
			Get_Qlen = 27
		ElseIf (AxesNum = 1) Then
			Get_Qlen = 16
		Else
			Get_Qlen = 0
		End If
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : 座標値を読み込む
	'''' 返り値    : 座標値
	''''             xxxxxxxは座標値で単位は１PLS
	'''' 機能説明  : 座標値を１パルス単位で読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function inGet_OptCoordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String
		
		' This reply layout has two 6-character coordinate fields at positions 1 and 8 (step 7).
		Dim i As Short
		Dim vntQlen As Short
		
		vntQlen = Get_Opt_Qlen(AxesNum)
		
		If Len(Qstatus) < vntQlen Then
			inGet_OptCoordinate_Value = "0"
			Exit Function
		End If
		
		'軸指定番号を確認して、応答文字列Qstatusのどの位置から記録を取り出すかを取得
		If (Axis = Ax2) Then
			i = 8
		Else
			i = 1
		End If
		
		inGet_OptCoordinate_Value = Mid(Qstatus, i, 6)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''''
	'''' 機能      : ステージの状態を読み込む
	'''' 返り値    : ステージの状態
	''''             x は状態を表し以下の値をとります。
	''''             「0」：待機中(STOP)
	''''             「1」：原点復帰中
	''''             「2」：定速駆動中
	''''             「3」：加速中
	''''             「4」：減速中
	'''' 機能説明  : 実行状態を読み込む
	''''
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Function inGet_OptStage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
		
		Dim i As Short
		Dim j As Short
		Dim vntQlen As Short
		
		' The status is normally one character long; ACK 4 widens the read to two characters.
		j = 1
		
		vntQlen = Get_Opt_Qlen(AxesNum)
		
		If Len(Qstatus) < vntQlen Then
			inGet_OptStage_Status = "0"
			Exit Function
		End If
		
		'ACK番号からステージの状態を読み込むポジションを取得
		If (AxesNum = 4) Then
			' With four axes, ACK 4 reads positions 21 to 22, which end at the 22-character
			' minimum. ACK 3 reads 19, ACK 2 reads 17, and any other number reads 15.
			If (ACKNumber = 4) Then
				i = 21
				j = 2
			ElseIf (ACKNumber = 3) Then    'CONT3
				i = 19
			ElseIf (ACKNumber = 2) Then    'CONT2
				i = 17
			Else    'CONT1
				i = 15
			End If
		Else
			' For any other axis count, ACK 4 reads positions 12 to 13, ending at the 13-character
			' minimum for two axes. ACK 3 reads 10, and every other number, including 2, reads 8.
			If (ACKNumber = 4) Then
				i = 12
				j = 2
			ElseIf (ACKNumber = 3) Then    'CONT2
				i = 10
			Else    'CONT1
				i = 8
			End If
		End If
		
		inGet_OptStage_Status = Mid(Qstatus, i, j)
		
	End Function
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''' 機能      : Qlen設定
	'''' 機能説明  : Q?コマンドのコメント長を設定する
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Function Get_Opt_Qlen(ByRef AxesNum As Short) As Short
		
		' Only 4 axes (22 characters) and 2 axes (13 characters) have a minimum. One or three
		' axes, and any other count, give 0, so the callers' length check passes every string,
		' even an empty one.
		If (AxesNum = 4) Then
			Get_Opt_Qlen = 22
		ElseIf (AxesNum = 2) Then
			Get_Opt_Qlen = 13
		Else
			Get_Opt_Qlen = 0
		End If
		
	End Function
End Module
