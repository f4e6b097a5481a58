''' <summary>
''' Parsers for controller status replies; each returns a field by fixed position or by comma split,
''' and a fallback value on short or malformed input.
''' </summary>
Module mdlMarkCOM
    'Conponent
#Region "構造体"
#End Region
    '---------------------------------------------
    '定数定義
    'Sh204MS CONSTANTS
    Public Const Sh204Ms As Short = 1
    Public Const ShHIT8 As Short = 2
    'CONSTANTS
    Public Const Ax1 As Short = 1                  'Axis1 ABC
    Public Const Ax2 As Short = 2                  'Axis2
    Public Const Ax3 As Short = 3
    Public Const Ax4 As Short = 4
    Public Const AxW As Short = 0                  'All Axis
    Public Const Rg1 As Short = 1                  'Rogic 1 STP,ERC5
    Public Const Rg2 As Short = 2                  'Rogic 2 STP,ERC5
    Public Const TrgTim As Short = 1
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
    Public Const Div25 As Short = 25
    Public Const Div40 As Short = 40
    Public Const Div50 As Short = 50
    Public Const Div80 As Short = 80
    Public Const Div100 As Short = 100
    Public Const Div125 As Short = 125
    Public Const Div200 As Short = 200
    Public Const Div250 As Short = 250
    'Get Input Signal Constants
    Public Const InV As Short = 1
    Public Const InVS As Short = 2
    Public Const InP As Short = 3
    Public Const InS As Short = 4
    Public Const InD As Short = 5
    Public Const InB As Short = 6
    Public Const InN As Short = 7
    Public Const InZ As Short = 8
    Public Const InL As Short = 9
    '2007.04.05 Enable Key Input
    'Page Turn
    Public Const PgR As Short = 1        'Reset
    Public Const PgH As Short = 2        'Head Page
    Public Const PgP As Short = 3        'Previous Page
    Public Const PgS As Short = 4        'Step Turn
    Public Const PgE As Short = 5        'End Page
    Public Const PgU0 As Short = 6        'Up Page 0 turm
    Public Const PgU1 As Short = 7        'Up Page 1 turn
    Public Const PgC0 As Short = 8        'Down Page 0 turn
    Public Const PgC1 As Short = 9        'Down Page 1 turn
    Public Const PgT0 As Short = 10       'Trace Back Page 0 turn
    Public Const PgT1 As Short = 11       'Trace Back Page 1 turn
    Public Const PgN1 As Short = 1        'case by case turn Key assign 1 
    Public Const PgN2 As Short = 2        'case by case turn Key assign 2
    'Roller Way
    Public Const fPg As Short = 1
    Public Const fMe As Short = 2
    'Roller Way
    Public Const UpL As Short = 0
    Public Const DwL As Short = 1

    '定数
    '---------------------------------------------
    '=== MI LAN 2003.05.23 === START
    Public Function GetAxisDir(ByRef Value As Integer) As String
        ' Zero counts as positive and gives "+".
        GetAxisDir = If(Value < 0, "-", "+")
    End Function

    Public Function GetAxisDir2(ByRef Value As Boolean) As Object
        ' Returns Object; False maps to "-" and True to "+".
        GetAxisDir2 = If(Value = False, "-", "+")
    End Function

    Public Function GetAxisDir3(ByRef Value As Double) As String
        GetAxisDir3 = If(Value < 0, "-", "+")
    End Function
    '=== MI LAN 2003.05.23 === END

    '------------------------------------------------------------------------------
    '機能 : 2軸：ｽﾃｰﾀｽ問い合わせコマンドの特定軸座標値（制御軸分のみ）
    '変数 :
    '   A. Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B. Axes     : Get 座標軸
    '               1:軸ABCの座標値Get
    '               2:軸XYZの座標値Get
    '戻り値 : 軸データ（10進）
    '説明 : ｽﾃｰﾀｽ問い合わせデータ."???????.,0000000000,0000000000,.00"
    '       戻り値 -> 結果 = Left$(pStatus,10)
    '    Mid$(pStatus,1,10) = to ABC Axes
    '       GXV0000000. -> "0000000000"
    '    Mid$(pStatus,12,10) = to XYZ Axes
    '       GXV0000000. -> "0000000000"
    '備考 : （状態問い合わせコマンド'1,2軸間'から値を切り出す）
    '   また、ｽﾃｰﾀｽ部の内容をチェックする。
    '   無効なデータのときは「0」を返す
    '履歴 : 2003.05.23 (INS) ローカル化関連
    '------------------------------------------------------------------------------
    Public Function in2Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        ' The offsets below assume chars 1-10 first axis, 11 separator, 12-21 second axis, 22
        ' separator, then one-character flags at 23, 25 and 27, so 27 is the shortest reply
        ' holding every field.
        Dim sMidNum As Short
        '状態問い合わせコマンドのデータ最小長をチェック
        '(10+1(BREAK)+10+1(BREAK)+6)
        If Len(Qstatus) < 27 Then
            in2Get_Coordinate_Value = "0"
            Exit Function
        End If

        ' Only values above 2 are refused; 0, negatives and 1 all read the first axis.
        If Axes > 2 Then
            in2Get_Coordinate_Value = "0"
            Exit Function
        End If
        '開始位置の設定
        If Axes = 2 Then 'XYZ軸
            sMidNum = 12
        Else
            sMidNum = 1 'ABC軸
        End If
        in2Get_Coordinate_Value = Mid(Qstatus, sMidNum, 10) 'ステータス部取り出し

    End Function

    '------------------------------------------------------------------------------
    '機能 : 2軸：ｽﾃｰﾀｽ問い合わせコマンドのステージステータス（制御軸分のみ）
    '変数 :
    '   A.  Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B.  ACKNumber: ACKSTB#
    '　　　'#'番号を指定：1～3
    '戻り値 : データ
    '         "0  " : 無効データ
    '説明 : ｽﾃｰﾀｽ問い合わせデータ'Q','.','040218102.23.',... それぞれの値が取り出せる
    '備考 : （状態問い合わせコマンド'1,2軸間'から値を切り出す）
    '   また、ｽﾃｰﾀｽ部の内容をチェックする。
    '   無効なデータのときは「0」を返す
    '履歴 : 2003.05.23 (INS) ローカル化関連
    '------------------------------------------------------------------------------
    Public Function in2Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim sMidNum As Short
        '状態問い合わせコマンドのデータ最小長をチェック
        '(10+1(BREAK)+10+1(BREAK)+6)
        If Len(Qstatus) < 27 Then
            in2Get_Stage_Status = "0"
            Exit Function
        End If
        '開始位置の設定
        If ACKNumber = 1 Then
            sMidNum = 23
        ElseIf ACKNumber = 2 Then
            sMidNum = 25
        Else
            sMidNum = 27
        End If
        in2Get_Stage_Status = Mid(Qstatus, sMidNum, 1)
    End Function

    '------------------------------------------------------------------------------
    '機能 : 4軸：ｽﾃｰﾀｽ問い合わせコマンドの特定軸座標値（制御軸分のみ）
    '変数 :
    '   A. Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B. Axes     : Get 座標軸
    '               1:軸ABCの座標値Get
    '               2:軸XYZの座標値Get
    '               3:軸SVWの座標値Get
    '               4:軸登録の値Get       2003.05.23 (INS) ローカル化関連
    '戻り値 : 軸データ（10進）
    '説明 : ｽﾃｰﾀｽ問い合わせデータ."???????.,##########,##########,##########,##########,.00"
    '                               2003.05.23 (INS) ローカル化関連
    '       戻り値 -> 結果 = Left$(pStatus,10)
    '    Mid$(pStatus,1,10) = to ABC Axes
    '       GXV0000000. -> "0000000000"
    '    Mid$(pStatus,12,10) = to XYZ Axes
    '       GXV0000000. -> "0000000000"
    '    Mid$(pStatus,23,10) = to SVW Axes
    '       GXV0000000. -> "0000000000"
    '                               2003.05.23 (INS) ローカル化関連(Start)
    '    Mid$(pStatus,34,10) = to 4 Axes
    '       GXV0000000. -> "0000000000"
    '                               2003.05.23 (INS) ローカル化関連(End)
    '備考 : （状態問い合わせコマンド'1,2軸間'から値を切り出す）
    '   また、ｽﾃｰﾀｽ部の内容をチェックする。
    '   無効なデータのときは「0」を返す
    '履歴 : 2003.05.23 (INS) ローカル化関連
    '------------------------------------------------------------------------------
    '=== MI LAN 2003.02.26 === START
    Public Function in4Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Dim sMidNum As Short
        '状態問い合わせコマンドのデータ最小長をチェック
        '(10+1(BREAK)*4+6)
        If Len(Qstatus) < 49 Then
            in4Get_Coordinate_Value = "0"
            Exit Function
        End If
        '開始位置の設定
        If Axes = 4 Then '4軸
            sMidNum = 34
        ElseIf Axes = 3 Then 'SVW軸
            sMidNum = 23
        ElseIf Axes = 2 Then 'XYZ軸
            sMidNum = 12
        Else
            sMidNum = 1 'ABC軸 
        End If

        in4Get_Coordinate_Value = Mid(Qstatus, sMidNum, 10) '状態部取り出し

    End Function

    '------------------------------------------------------------------------------
    '機能 : 4軸：ｽﾃｰﾀｽ問い合わせコマンドのステージステータス（制御軸分のみ）
    '変数 :
    '   A.  Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B.  ACKNumber: ACKSTB#
    '　　　'#'番号を指定：1～4
    '戻り値 : データ '※↑戻り値データにスペースは含まない
    '         "0  " : 無効データ
    '説明 : ｽﾃｰﾀｽ問い合わせデータ'Q','.','040218102.23.',... それぞれの値が取り出せる
    '備考 : （状態問い合わせコマンド'1,2軸間'から値を切り出す）
    '   また、ｽﾃｰﾀｽ部の内容をチェックする。
    '   無効なデータのときは「0」を返す
    '履歴 : 2003.05.23 (INS) ローカル化関連
    '------------------------------------------------------------------------------
    Public Function in4Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim sMidNum As Short
        '状態問い合わせコマンドのデータ最小長をチェック
        '(10+1(BREAK)*4+6)
        If Len(Qstatus) < 49 Then
            in4Get_Stage_Status = "0"
            Exit Function
        End If
        '開始位置の設定
        If ACKNumber = 1 Then
            sMidNum = 45
        ElseIf ACKNumber = 2 Then
            sMidNum = 47
        Else
            sMidNum = 49
        End If
        in4Get_Stage_Status = Mid(Qstatus, sMidNum, 1)
    End Function
    '=== MI LAN 2003.02.26 === END
    '------------------------------------------------------------------------------
    '機能 : ｽﾃｰﾀｽ問い合わせコマンドの特定軸座標値（制御軸分のみ）
    '変数 :
    '   A. Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B. AxesNum  : 制御軸数
    '   C. Axis     : Get 座標軸
    '               4:軸0の座標値Get
    '               1:軸XYZの座標値Get
    '               2:軸Uの座標値Get
    '               3:軸Vの座標値Get
    '戻り値 : 軸データ（10進）
    '説明 : ｽﾃｰﾀｽ問い合わせデータ."???????.,##########,##########,##########,##########,.00"
    '                               "???????.,##########,##########,##########,.00"
    '                               "???????.,##########,##########,.00"
    '                               "???????.,##########,.00"
    '       戻り値 -> 結果 = Left$(pStatus,10)
    '   4軸の場合
    '    Mid$(pStatus,1,10) = to XYZ Axes
    '       GXV0000000. -> "0000000000"
    '    Mid$(pStatus,12,10) = to 軸SVW Axes(UVW軸は座標値は返さず)
    '       GXV0000000. -> "0000000000"
    '    Mid$(pStatus,23,10) = to 軸SVW Axes
    '       GXV0000000. -> "0000000000"
    '    Mid$(pStatus,34,10) = to Cコリメータ軸 Axes
    '       GXV0000000. -> "0000000000"
    '備考 : （状態問い合わせコマンド'1,2軸間'から値を切り出す）
    '   また、ｽﾃｰﾀｽ部の内容をチェックする。
    '   無効なデータのときは「0」を返す
    '履歴 : 2004.09.07 (INS) ローカル化関連
    '------------------------------------------------------------------------------
    Public Function inGet_Coordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String
        Dim sMidNum As Short
        Dim Qlen As Short

        '座標有効データ長を番得
        Qlen = Get_Qlen(AxesNum)

        '状態問い合わせコマンドのデータ最小長をチェック
        If Len(Qstatus) < Qlen Then
            inGet_Coordinate_Value = "0"
            Exit Function
        End If
        '開始位置の設定
        If Axis = 4 Then '0軸
            sMidNum = 34
        ElseIf Axis = 3 Then  'V軸
            sMidNum = 23
        ElseIf Axis = 2 Then  'U軸
            sMidNum = 12
        Else
            sMidNum = 1  'XYZ軸
        End If
        inGet_Coordinate_Value = Mid(Qstatus, sMidNum, 10)  '状態部取り出し

    End Function

    '------------------------------------------------------------------------------
    '機能 : ｽﾃｰﾀｽ問い合わせコマンドのステージステータス（制御軸分のみ）
    '変数 :
    '   A.  Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B.  AxesNum  : 制御軸数
    '   C.  ACKNumber: ACKSTB#
    '　　　'#'番号を指定：1～4
    '戻り値 : データ '※↑戻り値データにスペースは含まない
    '         "0  " : 無効データ
    '説明 : ｽﾃｰﾀｽ問い合わせデータ"???????.,##########,##########,##########,##########,.00"
    '                           "???????.,##########,##########,##########,.00"
    '                           "???????.,##########,##########,.00"
    '                           "???????.,##########,.00"
    '備考 : （状態問い合わせコマンド'1,2軸間'から値を切り出す）
    '   また、ｽﾃｰﾀｽ部の内容をチェックする。
    '   無効なデータのときは「0」を返す
    '履歴 : 2004.09.07 (INS) 軸数対応
    '------------------------------------------------------------------------------
    Public Function inGet_Stage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
        Dim sMidNum As Short
        Dim Qlen As Short

        '座標有効データ長を番得
        Qlen = Get_Qlen(AxesNum)

        '状態問い合わせコマンドのデータ最小長をチェック
        If Len(Qstatus) < Qlen Then
            inGet_Stage_Status = "0"
            Exit Function
        End If
        '開始位置の設定
        If AxesNum = 4 Then ' 4軸
            If ACKNumber = 1 Then
                sMidNum = 45
            ElseIf ACKNumber = 2 Then
                sMidNum = 47
            Else
                sMidNum = 49
            End If
        ElseIf AxesNum = 3 Then ' 3軸
            If ACKNumber = 1 Then
                sMidNum = 34
            ElseIf ACKNumber = 2 Then
                sMidNum = 36
            Else
                sMidNum = 38
            End If
        ElseIf AxesNum = 2 Then ' 2軸
            If ACKNumber = 1 Then
                sMidNum = 23
            ElseIf ACKNumber = 2 Then
                sMidNum = 25
            Else
                sMidNum = 27
            End If
        Else                    ' 1軸
            If ACKNumber = 1 Then
                sMidNum = 12
            ElseIf ACKNumber = 2 Then
                sMidNum = 14
            Else
                sMidNum = 16
            End If
        End If
        inGet_Stage_Status = Mid(Qstatus, sMidNum, 1)
    End Function
    '------------------------------------------------------------------------------
    '機能 : ｽﾃｰﾀｽ問い合わせコマンドLEN取得
    '変数 :
    '   A. AxesNum  : 制御軸数
    '戻り値 : Length
    '履歴 : 2004.09.07 (INS) 軸数対応
    '------------------------------------------------------------------------------
    Private Function Get_Qlen(ByRef AxesNum As Short) As Short

        ' The value is 11*AxesNum + 5, the position of the third flag, e.g. 3 axes: 33 + 5 = 38.
        If AxesNum = 4 Then ' 4軸
            Get_Qlen = 49
        ElseIf AxesNum = 3 Then ' 3軸
            Get_Qlen = 38
        ElseIf AxesNum = 2 Then ' 2軸
            Get_Qlen = 27
        ElseIf AxesNum = 1 Then                    ' 1軸
            Get_Qlen = 16
        Else
            Get_Qlen = 0
        End If

    End Function

    '------------------------------------------------------------------------------
    '機能 : ｽﾃｰﾀｽ問い合わせコマンドのオプションステージ特定軸座標値（制御軸分のみ）
    '変数 :
    '   A. Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B. AxesNum  : 制御軸数
    '   C. Axis     : Get 座標軸
    '               2:オプション軸座標値Get
    '               3:オプション軸登録の値Get
    '戻り値 : 軸データ（10進）
    '説明 : ｽﾃｰﾀｽ問い合わせデータ"???????.,######.,######.,.00"
    '------------------------------------------------------------------------------
    Public Function inGet_OptCoordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String
        ' Option replies use 6-character fields: 1-6, separator at 7, then 8-13.
        Dim sMidNum, Qlen As Short

        '座標有効データ長を番得
        Qlen = Get_Opt_Qlen(AxesNum)

        '状態問い合わせコマンドのデータ最小長をチェック
        If Len(Qstatus) < Qlen Then
            inGet_OptCoordinate_Value = "0"
            Exit Function
        End If
        '開始位置の設定
        If Axis = 2 Then 'OPT軸
            ' Only Axis 2 selects the second field; every other value reads from 1.
            sMidNum = 8
        Else
            sMidNum = 1
        End If
        inGet_OptCoordinate_Value = Mid(Qstatus, sMidNum, 6) '状態部取り出し

    End Function

    '------------------------------------------------------------------------------
    '機能 : ｽﾃｰﾀｽ問い合わせコマンドのオプションステージステータス（制御軸分のみ）
    '変数 :
    '   A.  Qstatus  : ｽﾃｰﾀｽ問い合わせデータ(Byval)
    '   B.  AxesNum  : 制御軸数
    '   C.  ACKNumber: ACKSTB#
    '　　　'#'番号を指定：1～4 4軸の場合
    '　　　'#'番号を指定：1～2 2軸の場合
    '戻り値 : データ
    '         "0  " : 無効データ
    '説明 : ｽﾃｰﾀｽ問い合わせデータ"???????.,######.,######.,.00"
    '------------------------------------------------------------------------------
    Public Function inGet_OptStage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
        Dim sMidNum, LenNum As Short
        Dim Qlen As Short

        LenNum = 1
        '座標有効データ長を番得
        Qlen = Get_Opt_Qlen(AxesNum)

        '状態問い合わせコマンドのデータ最小長をチェック
        If Len(Qstatus) < Qlen Then
            inGet_OptStage_Status = "0"
            Exit Function
        End If
        '開始位置の設定
        If AxesNum = 4 Then  ' 4軸
            If ACKNumber = 4 Then
                sMidNum = 21
                LenNum = 2
            ElseIf ACKNumber = 3 Then
                sMidNum = 19
            ElseIf ACKNumber = 2 Then
                sMidNum = 17
            Else
                sMidNum = 15
            End If
        Else                ' 2軸
            If ACKNumber = 4 Then
                sMidNum = 12
                LenNum = 2
            ElseIf ACKNumber = 3 Then
                sMidNum = 10
            Else
                sMidNum = 8
            End If
        End If
        inGet_OptStage_Status = Mid(Qstatus, sMidNum, LenNum)
    End Function
    '------------------------------------------------------------------------------
    '機能 : ｽﾃｰﾀｽ問い合わせコマンドOPT　LEN取得
    '変数 :
    '   A. AxesNum  : 制御軸数
    '戻り値 : Length
    '------------------------------------------------------------------------------
    Private Function Get_Opt_Qlen(ByRef AxesNum As Short) As Short

        If AxesNum = 4 Then ' 4軸
            Get_Opt_Qlen = 22
        ElseIf AxesNum = 2 Then ' 2軸
            Get_Opt_Qlen = 13
        Else
            ' Only 4 and 2 have a length; any other AxesNum gives 0, so no length check applies.
            Get_Opt_Qlen = 0
        End If

    End Function
    'Unit Change
    '
    '   Unit Change um -> Unit
    Public Function Chg_Unit(ByRef um As Double, ByRef mvl As Double) As Integer
        Dim iu, ru As Object
        Dim ku As String
        ' A zero step returns 0 instead of dividing.
        If mvl <> 0 Then
            ru = CDec(mvl)
        Else
            Return 0
        End If
        ' Decimal arithmetic keeps the quotient free of binary floating-point error.
        iu = CDec(um)
        iu = iu / ru
        ' Moving half a unit toward zero before rounding to a whole number truncates fractional
        ' results, e.g. 27 um at 10 per unit: 2.7, then 2.2, then 2.
        If iu < 0 Then
            iu = iu + 0.5
        ElseIf iu <> 0 Then
            iu = iu - 0.5
        End If
        ku = Format(iu, "0")
        Chg_Unit = CInt(ku)
    End Function
    'Unit Change
    '
    '   Unit Change Pulse -> um
    Public Function Chg_Unit2(ByRef ps As Double, ByRef mvl As Double) As Double
        Dim pu As Object
        Dim um As Object
        pu = CDec(ps)
        um = CDec(mvl)
        ' Inverse direction with no rounding, e.g. 3 units at 2.5 gives 7.5.
        Chg_Unit2 = CDbl(pu * um)
    End Function
    Public Function in4Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String

        Dim Response() As String
        Dim RStatus As String
        Dim RStr As String
        Dim RStopStr As String
        Dim sMidNum As Short

        RStr = ""
        ' Interface_Renamed 1, 2 and 3 pick the serial, USB and LAN delimiter. Any other value
        ' leaves RStr empty, InStr then returns 1, the cut below leaves nothing and the reply is
        ' rejected.
        If Interface_Renamed = 1 Then
            RStr = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            RStr = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            RStr = LAN_Delimiter
        End If

        If Qstatus = "" Then
            in4Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Only text before the first delimiter is parsed; without one the whole reply is used.
        sMidNum = InStr(Qstatus, RStr)
        If sMidNum = 0 Then
            RStopStr = Qstatus
            'データ不足の確認
        Else
            RStopStr = Mid(Qstatus, 1, sMidNum - 1)
        End If

        Response = Split(RStopStr, ",")
        ' Exactly five comma-separated fields are required.
        If UBound(Response) <> 4 Then
            in4Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' The first field must be "00"; anything else is treated as no data. Failure returns ""
        ' here, where the HIT parsers return "0".
        If Response(0) <> "00" Then
            in4Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Axis indexes the split fields directly: 1 to 4 give the per-axis fields, 0 returns the
        ' "00" field itself, and anything past 4 throws.
        in4Get_SlaveStatus_Value = Response(Axis)

    End Function

    Public Function in8Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String

        Dim Response() As String
        Dim RStatus As String
        Dim RStr As String
        Dim RStopStr As String
        Dim sMidNum As Short

        RStr = ""
        If Interface_Renamed = 1 Then
            RStr = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            RStr = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            RStr = LAN_Delimiter
        End If

        If Qstatus = "" Then
            in8Get_SlaveStatus_Value = ""
            Exit Function
        End If

        sMidNum = InStr(Qstatus, RStr)
        If sMidNum = 0 Then
            RStopStr = Qstatus
            'データ不足の確認
        Else
            RStopStr = Mid(Qstatus, 1, sMidNum - 1)
        End If

        Response = Split(RStopStr, ",")
        ' Nine fields are required: the "00" field plus eight values, read with Axis 1 to 8.
        If UBound(Response) <> 8 Then
            in8Get_SlaveStatus_Value = ""
            Exit Function
        End If

        If Response(0) <> "00" Then
            in8Get_SlaveStatus_Value = ""
            Exit Function
        End If

        in8Get_SlaveStatus_Value = Response(Axis)

    End Function

    Public Function in8Get_HITCoordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String

        Dim Response() As String
        Dim RStatus As String
        Dim RStr As String
        Dim RStopStr As String
        Dim sMidNum As Short

        RStr = ""
        If Interface_Renamed = 1 Then
            RStr = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            RStr = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            RStr = LAN_Delimiter
        End If

        If Qstatus = "" Then
            in8Get_HITCoordinate_Value = "0"
            Exit Function
        End If
        '状態問い合わせコマンドの最後の値を取り出す
        sMidNum = InStr(Qstatus, RStr)
        If sMidNum = 0 Then
            RStopStr = Qstatus
            'データ不足の確認
        Else
            RStopStr = Mid(Qstatus, 1, sMidNum - 1)
        End If

        Response = Split(RStopStr, ",")

        ' Exactly eight fields with no leading code field, so Axes is 1-based and shifted down by
        ' one; Axes outside 1 to 8 throws.
        If UBound(Response) <> 7 Then
            in8Get_HITCoordinate_Value = "0"
            Exit Function
        End If

        ' An empty field, as from ",,", is returned as "0" like every other failure here.
        If Response(Axes - 1) = "" Then
            in8Get_HITCoordinate_Value = "0"
            Exit Function
        End If

        in8Get_HITCoordinate_Value = Response(Axes - 1)

    End Function

    Public Function in8Get_HITStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String

        Dim Response() As String
        Dim RStatus As String
        Dim RStr As String
        Dim RStopStr As String
        Dim sMidNum As Short

        RStr = ""
        If Interface_Renamed = 1 Then
            RStr = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            RStr = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            RStr = LAN_Delimiter
        End If

        If Status = "" Then
            in8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If

        sMidNum = InStr(Status, RStr)
        If sMidNum = 0 Then
            RStopStr = Status
            'データ不足の確認
        Else
            RStopStr = Mid(Status, 1, sMidNum - 1)
        End If

        Response = Split(RStopStr, ",")
        ' Same eight-field, 1-based rule as in8Get_HITCoordinate_Value; the field text is returned
        ' unchanged.
        If UBound(Response) <> 7 Then
            in8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If
        If Response(Axes - 1) = "" Then
            in8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If

        in8Get_HITStage_ReadyBusy = Response(Axes - 1)

    End Function

End Module
