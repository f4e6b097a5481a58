'*****************************************************************************************
'Description : CLASS : FrmMemorySw Partial
'Class Name  : FrmMemorySw   
'Parent Class: Form
'*****************************************************************************************
Partial Friend Class FrmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills column 2 of the value grids DGV_0 through DGV_13 with display text for memory-switch
    ''' settings, one grid per switch group. For each row it calls ReadmemorySwitch3 with a group
    ''' number and a row index, and the returned string is used in one of three ways. Coded values
    ''' are used as an index into a local label array. Numeric or free-text values are shown as
    ''' returned. Some free-text rows show a fixed default when the returned text is empty. Each
    ''' grid needs at least as many rows as the highest index written to it, and each coded row
    ''' needs text that converts to a number.
    ''' </summary>
    Private d As Short

    ''' <summary>
    ''' get memory value and display switch and hit
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetMemoryHit()
        ' Loop counter shared by every block below. Within a block it is both the switch index
        ' passed to ReadmemorySwitch3 and the grid row that receives the text.
        Dim intCnt As Integer
        Dim strRtn As String
        ' Each label array is ordered by the stored code, so the array position equals the switch
        ' value. For example, a stored "4" in switch 0-0 displays "1+3".
        Dim strAryMark0_0() As String = {"1", "2", "3", "1+2", "1+3", "2+3", "1+2+3"}
        Dim strAryMark0_1() As String = {"HOST", "MANUAL", "REMOTE", "TEACHING", "EDIT", "TEST"}
        Dim strAryMark1() As String = {"OFF", "ON"}
        Dim strAryMark2() As String = {"1", "2", "3"}
        Dim strAryMark3() As String = {"SHOT/FC", "HIT", "ESP", "GCODE"}
        Dim strAryMark4() As String = {"HI", "LO"}
        Dim strAryMark7() As String = {"10", "100", "1000"}
        Dim strAryMark9() As String = {"MILLI", "INCH", "S MILLI", "S INCH"}
        Dim strAryMark10() As String = {"OFF", "ON"}

        Dim strAryMark1_0() As String = {"USB", "ETHER", "GP-IB"}
        Dim strAryMark1_1() As String = {"CR", "LF", "CRLF", "CR,CRLF", "LF,CRLF", "EOI"}
        Dim strAryMark1_2() As String = {"MAIN", "SUB", "ECHO1", "ECHO2", "ECHO3"}
        Dim strAryMark1_3() As String = {"OFF", "ON"}

        Dim strAryMark2_0() As String = {"NORMAL CLOSE", "NORMAL OPEN", "???????????"}

        Dim strAryMark3_0() As String = {"LINEAR", "ROTATE", "GONIO"}
        Dim strAryMark3_5() As String = {"POS", "NEG"}
        Dim strAryMark3_6() As String = {"S CURVE", "LINEAR"}
        Dim strAryMark3_7() As String = {"OFF", "ON"}
        ' Unit names for switches 3-12 to 3-14. Code 0 is "PULSE", code 5 is "S PULSE" and code 23
        ' is the last entry, "S MICRO RAD", so 24 codes are valid.
        Dim strAryMark3_7_0() As String = {"PULSE", "NANO", "MICRO", "MILLI", "DEG", _
                                           "S PULSE", "S NANO", "S MICRO", "S MILLI", "S DEG", _
                                           "INCH", "MILLI INCH", "MICRO INCH", _
                                           "GRAD", "RAD", "MILLI RAD", "MICRO RAD", _
                                           "S INCH", "S MILLI INCH", "S MICRO INCH", _
                                           "S GRAD", "S RAD", "S MILLI RAD", "S MICRO RAD"}
        ' Thirty-five single-character labels in which code 0 shows "1", code 9 shows "A" and code
        ' 34 shows "Z".
        Dim strAryMark3_9() As String = {"1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", _
                                         "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", _
                                         "T", "U", "V", "W", "X", "Y", "Z"}
        Dim strAryMark3_10() As String = {"OFF", "ON"}
        Dim strAryMark3_11() As String = {"SD STOP", "LM STOP"}
        Dim strAryMark3_12() As String = {"OFF", "ON"}

        Dim strAryMark4_0() As String = {"1", "2", "2.5", "4", "5", _
                                         "10", "20", "25", "40", "50", "80", _
                                         "100", "200", "250", "400", "500"}
        Dim strAryMark4_1() As String = {"10", "20", "30", "40", "50", _
                                         "60", "70", "80", "90", "100"}
        Dim strAryMark4_2() As String = {"0.2", "0.35", "0.5", "0.6", "0.75", _
                                         "1", "1.2", "1.4", "1.5", "1.7", _
                                         "1.8", "2", "2.2", "2.3", "2.4", "2.8"}

        Dim strAryMark5_0() As String = {"1", "2", "3", "4"}

        Dim strAryMark8_0() As String = {"MARK", "MINI", "MIDDLE", "ORGS", "NORMAL", _
                                         "HOME", "EORG", "LIMIT+", "LIMIT-", "OFF"}
        Dim strAryMark8_1() As String = {"PLUSE", "MINUS"}

        Dim strAryMark11_0() As String = {"CLOSE", "OPEN"}
        Dim strAryMark11_2() As String = {"NORMAL", "SHORT"}
        Dim strAryMark11_3() As String = {"NORMAL", "AFTER"}
        Dim strAryMark11_4() As String = {"NORMAL", "FAST"}
        Dim strAryMark11_5() As String = {"OFF", "ON"}
        Dim strAryMark11_6() As String = {"OFF", "TWO", "MULTI"}

        Dim strAryMark12_0() As String = {"OFF", "ON"}

        'SYSTEM 1  Screen 1-----
        '1-0
        strRtn = ReadmemorySwitch3(0, 0)
        ' Coded rows follow one pattern. The returned text is converted with CLng and must lie in
        ' 0 through Count - 1 before it is used as an index, so a negative or too-large code never
        ' indexes past the array. Text that does not convert to a number makes CLng raise an
        ' exception instead of reaching the fallback.
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark0_0.Count) Then
            DGV_0(2, 0).Value = strAryMark0_0(CInt(strRtn))
        Else
            ' An out-of-range code in this row shows the last label. For example, "9" or "-1"
            ' displays "1+2+3".
            DGV_0(2, 0).Value = strAryMark0_0(strAryMark0_0.Count - 1)
        End If
        '1-1
        strRtn = ReadmemorySwitch3(0, 1)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark0_1.Count) Then
            DGV_0(2, 1).Value = strAryMark0_1(CInt(strRtn))
        Else
            ' Unlike 0-0, this row falls back to the first label, "HOST".
            DGV_0(2, 1).Value = strAryMark0_1(0)
        End If
        '1-2, 1-3
        For intCnt = 2 To 3
            strRtn = ReadmemorySwitch3(0, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark1.Count) Then
                DGV_0(2, intCnt).Value = strAryMark1(CInt(strRtn))
            Else
                ' For switches 0-2 and 0-3, an out-of-range code displays "ON", the last entry.
                DGV_0(2, intCnt).Value = strAryMark1(strAryMark1.Count - 1)
            End If
        Next intCnt
        '1-4, 1-5
        For intCnt = 4 To 5
            strRtn = ReadmemorySwitch3(0, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark2.Count) Then
                DGV_0(2, intCnt).Value = strAryMark2(CInt(strRtn))
            Else
                ' The fallback depends on the row, so each row gets a different label. Row 4 falls
                ' back to index 0 ("1") and row 5 to index 1 ("2").
                DGV_0(2, intCnt).Value = strAryMark2(intCnt - 4)
            End If
        Next intCnt
        '1-6
        strRtn = ReadmemorySwitch3(0, 6)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3.Count) Then
            DGV_0(2, 6).Value = strAryMark3(CInt(strRtn))
        Else
            DGV_0(2, 6).Value = strAryMark3(0)
        End If
        '1-7
        strRtn = ReadmemorySwitch3(0, 7)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark4.Count) Then
            DGV_0(2, 7).Value = strAryMark4(CInt(strRtn))
        Else
            DGV_0(2, 7).Value = strAryMark4(0)
        End If

        '1-8
        strRtn = ReadmemorySwitch3(0, 8)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark7.Count) Then
            DGV_0(2, 8).Value = strAryMark7(CInt(strRtn))
        Else
            DGV_0(2, 8).Value = strAryMark7(0)
        End If

        '1-9
        strRtn = ReadmemorySwitch3(0, 9)
        ' Row 9 is decoded with the OFF/ON list strAryMark10. Row 10, decoded next, uses the unit
        ' list strAryMark9.
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark10.Count) Then
            DGV_0(2, 9).Value = strAryMark10(CInt(strRtn))
        Else
            DGV_0(2, 9).Value = strAryMark10(0)
        End If
        '1-10
        strRtn = ReadmemorySwitch3(0, 10)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark9.Count) Then
            DGV_0(2, 10).Value = strAryMark9(CInt(strRtn))
        Else
            DGV_0(2, 10).Value = strAryMark9(0)
        End If

        'SYSTEM 2  Screen 2-----
        '2-0
        strRtn = ReadmemorySwitch3(1, 0)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark1_0.Count) Then
            DGV_1(2, 0).Value = strAryMark1_0(CInt(strRtn))
        Else
            DGV_1(2, 0).Value = strAryMark1_0(0)
        End If
        '2-1
        strRtn = ReadmemorySwitch3(1, 1)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark1_1.Count) Then
            DGV_1(2, 1).Value = strAryMark1_1(CInt(strRtn))
        Else
            ' An out-of-range terminator code displays "CRLF", index 2, instead of the first
            ' entry.
            DGV_1(2, 1).Value = strAryMark1_1(2)
        End If
        '2-2
        strRtn = ReadmemorySwitch3(1, 2)
        ' Switch 1-2 is shown one-based. A stored "0" displays "1" and a stored "3" displays "4".
        ' This row has no range check, and text that is not an integer raises an exception from
        ' CInt.
        strRtn = (CInt(strRtn) + 1).ToString
        DGV_1(2, 2).Value = strRtn
        '2-3
        strRtn = ReadmemorySwitch3(1, 3)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark1_3.Count) Then
            DGV_1(2, 3).Value = strAryMark1_3(CInt(strRtn))
        Else
            DGV_1(2, 3).Value = strAryMark1_3(0)
        End If
        '2-4~7
        For intCnt = 4 To 7
            strRtn = ReadmemorySwitch3(1, intCnt)
            ' Switches 1-4 to 1-7 are displayed exactly as returned, with no decoding and no
            ' default for empty text.
            DGV_1(2, intCnt).Value = strRtn
        Next intCnt
        '2-8
        strRtn = ReadmemorySwitch3(1, 8)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark1_2.Count) Then
            DGV_1(2, 8).Value = strAryMark1_2(CInt(strRtn))
        Else
            DGV_1(2, 8).Value = strAryMark1_2(0)
        End If
        '2-9
        strRtn = ReadmemorySwitch3(1, 9)
        ' Switch 1-9 shares the OFF/ON list with 1-3 but falls back to "ON", the last entry, while
        ' 1-3 falls back to "OFF".
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark1_3.Count) Then
            DGV_1(2, 9).Value = strAryMark1_3(CInt(strRtn))
        Else
            DGV_1(2, 9).Value = strAryMark1_3(strAryMark1_3.Count - 1)
        End If

        'SYSTEM 3  Screen 4~7-----
        '4-0~8
        For intCnt = 0 To 8
            strRtn = ReadmemorySwitch3(2, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark2_0.Count) Then
                DGV_2(2, intCnt).Value = strAryMark2_0(CInt(strRtn))
            Else
                ' Group 2 rows 0 to 8 all use the same three-entry list. Any code outside 0 to 1
                ' lands on the last entry.
                DGV_2(2, intCnt).Value = strAryMark2_0(strAryMark2_0.Count - 1)
            End If
        Next intCnt

        'SYSTEM 4  Screen 8~11-----
        '8-0~2
        For intCnt = 0 To 2
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_0.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_0(CInt(strRtn))
            Else
                DGV_3(2, intCnt).Value = strAryMark3_0(0)
            End If
        Next intCnt
        '8-3~5
        For intCnt = 3 To 5
            strRtn = ReadmemorySwitch3(3, intCnt)
            ' Rows 3 to 5 of group 3 are copied unchanged into the grid.
            DGV_3(2, intCnt).Value = strRtn
        Next intCnt
        '8-6~8
        For intCnt = 6 To 8
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_5.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_5(CInt(strRtn))
            Else
                DGV_3(2, intCnt).Value = strAryMark3_5(0)
            End If
        Next intCnt
        '8-9~11
        For intCnt = 9 To 11
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_6.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_6(CInt(strRtn))
            Else
                DGV_3(2, intCnt).Value = strAryMark3_6(strAryMark3_6.Count - 1)
            End If
        Next intCnt
        '8-12~14
        For intCnt = 12 To 14
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_7_0.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_7_0(CInt(strRtn))
            Else
                DGV_3(2, intCnt).Value = strAryMark3_7_0(0)
            End If
        Next intCnt
        '8-15~18
        For intCnt = 15 To 18
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_7.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_7(CInt(strRtn))
            Else
                ' Only row 18 of this range falls back to "ON". Rows 15 to 17 fall back to "OFF".
                If (intCnt = 18) Then
                    DGV_3(2, intCnt).Value = strAryMark3_7(strAryMark3_7.Count - 1)
                Else
                    DGV_3(2, intCnt).Value = strAryMark3_7(0)
                End If
            End If
        Next intCnt
        '8-19~21
        For intCnt = 19 To 21
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_9.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_9(CInt(strRtn))
            Else
                ' As with switches 0-4 and 0-5, the fallback follows the row. Rows 19, 20 and 21
                ' show "1", "2" and "3" for an out-of-range code.
                DGV_3(2, intCnt).Value = strAryMark3_9(intCnt - 19)
            End If
        Next intCnt
        '8-22~24
        For intCnt = 22 To 24
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_10.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_10(CInt(strRtn))
            Else
                DGV_3(2, intCnt).Value = strAryMark3_10(0)
            End If
        Next intCnt
        '8-25~27
        For intCnt = 25 To 27
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_11.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_11(CInt(strRtn))
            Else
                ' Switches 3-25 to 3-27 fall back to "LM STOP", the last of the two stop modes.
                DGV_3(2, intCnt).Value = strAryMark3_11(strAryMark3_11.Count - 1)
            End If
        Next intCnt
        '8-28~36
        For intCnt = 28 To 36
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark3_12.Count) Then
                DGV_3(2, intCnt).Value = strAryMark3_12(CInt(strRtn))
            Else
                ' Inside rows 28 to 36, only rows 31, 32 and 33 fall back to "ON". The other six
                ' rows fall back to "OFF".
                If (31 <= intCnt AndAlso intCnt <= 33) Then
                    DGV_3(2, intCnt).Value = strAryMark3_12(strAryMark3_12.Count - 1)
                Else
                    DGV_3(2, intCnt).Value = strAryMark3_12(0)
                End If
            End If
        Next intCnt
        '8-37~39
        For intCnt = 37 To 39
            strRtn = ReadmemorySwitch3(3, intCnt)
            ' Rows 37 to 39 are free values. Empty text is replaced with "1000", and any other
            ' text, including "0", is shown unchanged.
            If (strRtn.Length = 0) Then
                DGV_3(2, intCnt).Value = "1000"
            Else
                DGV_3(2, intCnt).Value = strRtn
            End If
        Next intCnt
        '8-40~42
        For intCnt = 40 To 42
            strRtn = ReadmemorySwitch3(3, intCnt)
            If (strRtn.Length = 0) Then
                ' Rows 40 to 42 substitute "0" only for empty text.
                DGV_3(2, intCnt).Value = "0"
            Else
                DGV_3(2, intCnt).Value = strRtn
            End If
        Next intCnt

        'SYSTEM 6  Screen 13~14-----
        '13-0~2
        For intCnt = 0 To 2
            strRtn = ReadmemorySwitch3(4, intCnt)
            If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark4_0.Count) Then
                DGV_4(2, intCnt).Value = strAryMark4_0(CInt(strRtn))
            Else
                ' An out-of-range code in rows 0 to 2 of group 4 shows index 1, "2", not the first
                ' entry.
                DGV_4(2, intCnt).Value = strAryMark4_0(1)
            End If
        Next intCnt
        '13-3~5
        For intCnt = 3 To 5
            strRtn = ReadmemorySwitch3(4, intCnt)
            ' From here on several blocks check the range with CDbl instead of CLng, then index
            ' with CInt. A whole-number string such as "3" gives the same result either way and
            ' displays "40".
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark4_1.Count) Then
                DGV_4(2, intCnt).Value = strAryMark4_1(CInt(strRtn))
            Else
                ' The fallback for rows 3 to 5 is index 4, which displays "50".
                DGV_4(2, intCnt).Value = strAryMark4_1(4)
            End If
        Next intCnt
        '13-6~8
        For intCnt = 6 To 8
            strRtn = ReadmemorySwitch3(4, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark4_2.Count) Then
                DGV_4(2, intCnt).Value = strAryMark4_2(CInt(strRtn))
            Else
                ' The fallback for rows 6 to 8 is also index 4, which here displays "0.75".
                DGV_4(2, intCnt).Value = strAryMark4_2(4)
            End If
        Next intCnt

        'SYSTEM 7  Screen 15~16-----
        '15-0
        strRtn = ReadmemorySwitch3(5, 0)
        If (0 <= CLng(strRtn) AndAlso CLng(strRtn) < strAryMark5_0.Count) Then
            DGV_5(2, 0).Value = strAryMark5_0(CInt(strRtn))
        Else
            ' Switch 5-0 falls back to index 1, which displays "2".
            DGV_5(2, 0).Value = strAryMark5_0(1)
        End If
        '15-1~3
        For intCnt = 1 To 3
            strRtn = ReadmemorySwitch3(5, intCnt)
            If (strRtn.Length = 0) Then
                ' Rows 1 to 3 of group 5 substitute "100000" only when the returned text is empty.
                DGV_5(2, intCnt).Value = "100000" 'Ext. Enc. Rev.
            Else
                DGV_5(2, intCnt).Value = strRtn
            End If
        Next intCnt
        '16-4,5
        For intCnt = 4 To 5
            strRtn = ReadmemorySwitch3(5, intCnt)
            If (strRtn.Length = 0) Then
                ' The two JOG speed rows have different empty-value defaults. Row 4 shows "10.000"
                ' and row 5 shows "45.000".
                If (intCnt = 4) Then
                    DGV_5(2, intCnt).Value = "10.000" 'JOG Speed
                Else
                    DGV_5(2, intCnt).Value = "45.000" 'JOG Speed
                End If
            Else
                DGV_5(2, intCnt).Value = strRtn 'JOG Speed
            End If
        Next intCnt

        'SYSTEM 8  Screen 17~19-----
        '17-0~35(sc 17~19)
        For intCnt = 0 To 35
            strRtn = ReadmemorySwitch3(6, intCnt)
            ' All 36 switches of group 6 are shown as returned, so DGV_6 must have at least 36
            ' rows.
            DGV_6(2, intCnt).Value = strRtn '6 X n
        Next intCnt

        'SYSTEM 9  Screen 26~27-----
        '26-0~47(sc 20~26)
        For intCnt = 0 To 47
            strRtn = ReadmemorySwitch3(7, intCnt)
            ' All 48 switches of group 7 are shown unchanged, so DGV_7 must have at least 48 rows.
            DGV_7(2, intCnt).Value = strRtn '8 X n
        Next intCnt

        'SYSTEM 10  Screen 20~23-----
        '20-0~2
        Dim strAryMark8 As String() = strAryMark8_0
        ' strAryMark8 points at strAryMark8_0 for rows 0 to 2 and is later pointed at
        ' strAryMark8_1 for rows 3 to 5. The fallback lines name the source arrays directly. An
        ' out-of-range code in rows 0 to 2 displays "MINI".
        For intCnt = 0 To 2
            strRtn = ReadmemorySwitch3(8, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark8.Count) Then
                DGV_8(2, intCnt).Value = strAryMark8(CInt(strRtn))
            Else
                DGV_8(2, intCnt).Value = strAryMark8_0(1)
            End If
        Next intCnt
        '20-3~5
        strAryMark8 = strAryMark8_1
        For intCnt = 3 To 5
            strRtn = ReadmemorySwitch3(8, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark8.Count) Then
                DGV_8(2, intCnt).Value = strAryMark8(CInt(strRtn))
            Else
                ' For rows 3 to 5 the fallback is the last direction label, "MINUS".
                DGV_8(2, intCnt).Value = strAryMark8_1(strAryMark8_1.Count - 1)
            End If
        Next intCnt
        '20-6~8
        For intCnt = 6 To 8
            strRtn = ReadmemorySwitch3(8, intCnt)
            If (strRtn.Length = 0) Then
                ' Rows 6 to 8 show "1000" only when the returned text is empty.
                DGV_8(2, intCnt).Value = "1000" 'Home Offset
            Else
                DGV_8(2, intCnt).Value = strRtn 'Home Offset
            End If
        Next intCnt
        '20-9~11
        For intCnt = 9 To 11
            strRtn = ReadmemorySwitch3(8, intCnt)
            If (strRtn.Length = 0) Then
                DGV_8(2, intCnt).Value = "0" 'EORG Offset
            Else
                DGV_8(2, intCnt).Value = strRtn 'EORG Offset
            End If
        Next intCnt

        'SYSTEM 11  Screen 31~34-----
        For intCnt = 0 To 8
            strRtn = ReadmemorySwitch3(9, intCnt)
            ' The row index modulo 3 picks the default, so the nine rows repeat a three-row
            ' pattern. For example, row 5 gives 5 Mod 3 = 2 and shows "200".
            If (strRtn.Length = 0) Then
                ' With an empty value, rows 0, 3 and 6 show "500", rows 1, 4 and 7 show "5000" and
                ' every other row shows "200".
                If (intCnt Mod 3 = 0) Then
                    DGV_9(2, intCnt).Value = "500" 'Speed
                ElseIf (intCnt Mod 3 = 1) Then
                    DGV_9(2, intCnt).Value = "5000"
                Else
                    DGV_9(2, intCnt).Value = "200" 'Accel/Decel Time
                End If
            Else
                DGV_9(2, intCnt).Value = strRtn
            End If
        Next intCnt

        'SYSTEM 12  Screen 28~30-----
        '28-0~17
        For intCnt = 0 To 17
            strRtn = ReadmemorySwitch3(10, intCnt)
            ' The 18 switches of group 10 are copied without decoding or defaults.
            DGV_10(2, intCnt).Value = strRtn
        Next intCnt

        'SYSTEM 13  Screen 123~124-----
        '123-0~2
        For intCnt = 0 To 2
            strRtn = ReadmemorySwitch3(11, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark11_0.Count) Then
                DGV_11(2, intCnt).Value = strAryMark11_0(CInt(strRtn))
            Else
                ' Rows 0 to 2 of group 11 fall back to "OPEN", the last of the two entries.
                DGV_11(2, intCnt).Value = strAryMark11_0(strAryMark11_0.Count - 1)
            End If
        Next intCnt
        '123-3~5
        For intCnt = 3 To 5
            strRtn = ReadmemorySwitch3(11, intCnt)
            If (strRtn.Length = 0) Then
                ' Rows 3 to 5 default to "4" when the returned text is empty.
                DGV_11(2, intCnt).Value = "4" 'Scope Time
            Else
                DGV_11(2, intCnt).Value = strRtn 'Scope Time
            End If
        Next intCnt
        '123-6,7,8
        For intCnt = 6 To 8
            strRtn = ReadmemorySwitch3(11, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark11_2.Count) Then
                DGV_11(2, intCnt).Value = strAryMark11_2(CInt(strRtn))
            Else
                DGV_11(2, intCnt).Value = strAryMark11_2(0)
            End If
        Next intCnt
        '123-9,10,11
        For intCnt = 9 To 11
            strRtn = ReadmemorySwitch3(11, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark11_3.Count) Then
                DGV_11(2, intCnt).Value = strAryMark11_3(CInt(strRtn))
            Else
                DGV_11(2, intCnt).Value = strAryMark11_3(0)
            End If
        Next intCnt
        '123-12,13,14
        For intCnt = 12 To 14
            strRtn = ReadmemorySwitch3(11, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark11_4.Count) Then
                DGV_11(2, intCnt).Value = strAryMark11_4(CInt(strRtn))
            Else
                DGV_11(2, intCnt).Value = strAryMark11_4(0)
            End If
        Next intCnt
        '123-15,16,17
        For intCnt = 15 To 17
            strRtn = ReadmemorySwitch3(11, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark11_5.Count) Then
                DGV_11(2, intCnt).Value = strAryMark11_5(CInt(strRtn))
            Else
                ' Rows 15 to 17 fall back to "ON", while the other OFF/ON lists in this group fall
                ' back to their first entry.
                DGV_11(2, intCnt).Value = strAryMark11_5(strAryMark11_5.Count - 1)
            End If
        Next intCnt
        '123-18,19,20
        For intCnt = 18 To 20
            strRtn = ReadmemorySwitch3(11, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark11_6.Count) Then
                DGV_11(2, intCnt).Value = strAryMark11_6(CInt(strRtn))
            Else
                ' Rows 18 to 20 accept codes 0 to 2. Anything else displays "OFF".
                DGV_11(2, intCnt).Value = strAryMark11_6(0)
            End If
        Next intCnt

        'SYSTEM 13  Screen 126~127-----
        '126-0~2
        For intCnt = 0 To 2
            strRtn = ReadmemorySwitch3(12, intCnt)
            If (0 <= CDbl(strRtn) AndAlso CDbl(strRtn) < strAryMark12_0.Count) Then
                DGV_12(2, intCnt).Value = strAryMark12_0(CInt(strRtn))
            Else
                DGV_12(2, intCnt).Value = strAryMark12_0(0)
            End If
        Next intCnt
        '126-3~8
        For intCnt = 3 To 8
            strRtn = ReadmemorySwitch3(12, intCnt)
            If (strRtn.Length = 0) Then
                ' Rows 3 to 8 of group 12 show "9999999" when the returned text is empty.
                DGV_12(2, intCnt).Value = "9999999"
            Else
                DGV_12(2, intCnt).Value = strRtn
            End If
        Next intCnt

        'SYSTEM 14  Screen 130~131-----
        '130-0~17
        For intCnt = 0 To 17
            strRtn = ReadmemorySwitch3(13, intCnt)
            If (strRtn.Length = 0) Then
                ' Group 13 rows 0 to 17 show "0" for empty text and otherwise the returned text
                ' unchanged. This is the last block, so DGV_13 needs at least 18 rows.
                DGV_13(2, intCnt).Value = "0"
            Else
                DGV_13(2, intCnt).Value = strRtn
            End If
        Next intCnt
    End Sub
End Class
