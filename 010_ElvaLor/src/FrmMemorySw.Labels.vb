' Writes fixed caption text into column 1 of fourteen DataGridView grids, DGV_0 through DGV_13,
' one caption per row starting at row 0. The inline SETTING1 to SETTING6 markers group the grids,
' two or three per group. Nothing here adds rows or touches other columns, so every grid must
' already hold at least as many rows as the captions written to it, or the Item indexer throws
' ArgumentOutOfRangeException. Each caption's row index is fixed by its position, so any code that
' reads or writes a grid's values by row index depends on this exact order.
Partial Friend Class FrmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each With block writes captions top to bottom, and a grid needs its last index plus one
    ''' rows: DGV_0 needs 11, DGV_3 needs 43, DGV_6 needs 36 and DGV_7 needs 48. Calling the method
    ''' again overwrites the same cells with the same strings, so repeated calls leave the grids
    ''' unchanged.
    ''' </summary>
    Private Sub SetLabelHIT()     'グリッドラベル設定
        'SETTING1
        With Me.DGV_0
            ' Rows 0 to 10 are single entries with no per-axis numbering, unlike most of the grids
            ' that follow.
            .Item(1, 0).Value = "AXIS"
            .Item(1, 1).Value = "MODE SEL"
            .Item(1, 2).Value = "SLEEP SEL"
            .Item(1, 3).Value = "BEEP SEL"
            .Item(1, 4).Value = "JOG X SEL"
            .Item(1, 5).Value = "JOG Y SEL"
            .Item(1, 6).Value = "CMD FORMAT"
            .Item(1, 7).Value = "TRG/LEV"
            .Item(1, 8).Value = "TRG/WIDTH"
            .Item(1, 9).Value = "CMD FLOW MODE"
            .Item(1, 10).Value = "GCODE UNIT"
        End With

        With Me.DGV_1
            ' Ten rows, 0 to 9; like DGV_0 these are single entries rather than numbered triples.
            .Item(1, 0).Value = "INTERFACE"
            .Item(1, 1).Value = "DELIMIT"
            .Item(1, 2).Value = "GP-IB ADDR"
            .Item(1, 3).Value = "ETHER DHCP"
            .Item(1, 4).Value = "ETHER IPADDR"
            .Item(1, 5).Value = "THTR DWG"
            .Item(1, 6).Value = "ETHER SNM"
            .Item(1, 7).Value = "ETHER PORT"
            .Item(1, 8).Value = "COMM/ACK"
            .Item(1, 9).Value = "POSOUT"
        End With

        With Me.DGV_2
            ' Three caption stems, each repeated with suffixes 1 to 3, so row = stem index * 3 +
            ' (suffix - 1); for example ORGS/LEV2 is 1 * 3 + 1 = row 4.
            .Item(1, 0).Value = "LS/LEV1"
            .Item(1, 1).Value = "LS/LEV2"
            .Item(1, 2).Value = "LS/LEV3"
            .Item(1, 3).Value = "ORGS/LEV1"
            .Item(1, 4).Value = "ORGS/LEV2"
            .Item(1, 5).Value = "ORGS/LEV3"
            .Item(1, 6).Value = "NEARS/LEV1"
            .Item(1, 7).Value = "NEARS/LEV2"
            .Item(1, 8).Value = "NEARS/LEV3"
        End With

        'SETTING2
        With Me.DGV_3
            ' Most captions come in triples numbered 1 to 3. The lone EMG BT EXCT at row 18 breaks
            ' the run, so triples before it start at multiples of 3 and triples after it start one
            ' row later.
            .Item(1, 0).Value = "STAGE TYPE1"
            .Item(1, 1).Value = "STAGE TYPE2"
            .Item(1, 2).Value = "STAGE TYPE3"
            .Item(1, 3).Value = "BASE RATE1"
            .Item(1, 4).Value = "BASE RATE2"
            .Item(1, 5).Value = "BASE RATE3"
            .Item(1, 6).Value = "MOVE1"
            .Item(1, 7).Value = "MOVE2"
            .Item(1, 8).Value = "MOVE3"
            .Item(1, 9).Value = "ACC CONT1"
            .Item(1, 10).Value = "ACC CONT2"
            .Item(1, 11).Value = "ACC CONT3"
            .Item(1, 12).Value = "STAGE1 UNIT"
            .Item(1, 13).Value = "STAGE2 UNIT"
            .Item(1, 14).Value = "STAGE3 UNIT"
            .Item(1, 15).Value = "EMG MT EXCT1"
            .Item(1, 16).Value = "EMG MT EXCT2"
            .Item(1, 17).Value = "EMG MT EXCT3"
            .Item(1, 18).Value = "EMG BT EXCT"
            ' Because of that single row, AXIS NAME2 lands at 19 + 1 = row 20 instead of 19, and
            ' the final BACK LASH3 is row 42.
            .Item(1, 19).Value = "AXIS NAME1"
            .Item(1, 20).Value = "AXIS NAME2"
            .Item(1, 21).Value = "AXIS NAME3"
            .Item(1, 22).Value = "LMT FEEDBACK1"
            .Item(1, 23).Value = "LMT FEEDBACK2"
            .Item(1, 24).Value = "LMT FEEDBACK3"
            .Item(1, 25).Value = "LMT STOP SEL1"
            .Item(1, 26).Value = "LMT STOP SEL2"
            .Item(1, 27).Value = "LMT STOP SEL3"
            .Item(1, 28).Value = "CD DRIVE1"
            .Item(1, 29).Value = "CD DRIVE2"
            .Item(1, 30).Value = "CD DRIVE3"
            .Item(1, 31).Value = "CONFIG1"
            .Item(1, 32).Value = "CONFIG2"
            .Item(1, 33).Value = "CONFIG3"
            .Item(1, 34).Value = "OF SEL1"
            .Item(1, 35).Value = "OF SEL2"
            .Item(1, 36).Value = "OF SEL3"
            .Item(1, 37).Value = "OF AREA1"
            .Item(1, 38).Value = "OF AREA2"
            .Item(1, 39).Value = "OF AREA3"
            .Item(1, 40).Value = "BACK LASH1"
            .Item(1, 41).Value = "BACK LASH2"
            .Item(1, 42).Value = "BACK LASH3"
        End With

        With Me.DGV_4
            ' Three triples in rows 0 to 8, in the same suffix-1-to-3 order as DGV_2.
            .Item(1, 0).Value = "DEVIDE1"
            .Item(1, 1).Value = "DEVIDE2"
            .Item(1, 2).Value = "DEVIDE3"
            .Item(1, 3).Value = "HOLD1"
            .Item(1, 4).Value = "HOLD2"
            .Item(1, 5).Value = "HOLD3"
            .Item(1, 6).Value = "DRIVE1"
            .Item(1, 7).Value = "DRIVE2"
            .Item(1, 8).Value = "DRIVE3"
        End With

        'SETTING3
        With Me.DGV_5
            ' One single row, then MAX SPEED1 to 3 at rows 1 to 3, then two G-code rows whose
            ' units are part of the caption text itself.
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "MAX SPEED1"
            .Item(1, 2).Value = "MAX SPEED2"
            .Item(1, 3).Value = "MAX SPEED3"
            .Item(1, 4).Value = "GC F [pulse/s]"
            .Item(1, 5).Value = "GC A [pulse/s2]"
        End With

        With Me.DGV_6
            ' Each numbered entry NM takes three rows suffixed (S), (F) and (R), so row = ((N - 1)
            ' * 4 + (M - 1)) * 3 + k with k = 0, 1, 2. For example SPEED23(F) is (1 * 4 + 2) * 3 +
            ' 1 = row 19.
            .Item(1, 0).Value = "SPEED11(S)"
            .Item(1, 1).Value = "SPEED11(F)"
            .Item(1, 2).Value = "SPEED11(R)"
            .Item(1, 3).Value = "SPEED12(S)"
            .Item(1, 4).Value = "SPEED12(F)"
            .Item(1, 5).Value = "SPEED12(R)"
            .Item(1, 6).Value = "SPEED13(S)"
            .Item(1, 7).Value = "SPEED13(F)"
            .Item(1, 8).Value = "SPEED13(R)"
            .Item(1, 9).Value = "SPEED14(S)"
            .Item(1, 10).Value = "SPEED14(F)"
            .Item(1, 11).Value = "SPEED14(R)"
            .Item(1, 12).Value = "SPEED21(S)"
            .Item(1, 13).Value = "SPEED21(F)"
            .Item(1, 14).Value = "SPEED21(R)"
            .Item(1, 15).Value = "SPEED22(S)"
            .Item(1, 16).Value = "SPEED22(F)"
            .Item(1, 17).Value = "SPEED22(R)"
            .Item(1, 18).Value = "SPEED23(S)"
            .Item(1, 19).Value = "SPEED23(F)"
            .Item(1, 20).Value = "SPEED23(R)"
            .Item(1, 21).Value = "SPEED24(S)"
            .Item(1, 22).Value = "SPEED24(F)"
            .Item(1, 23).Value = "SPEED24(R)"
            .Item(1, 24).Value = "SPEED31(S)"
            .Item(1, 25).Value = "SPEED31(F)"
            .Item(1, 26).Value = "SPEED31(R)"
            .Item(1, 27).Value = "SPEED32(S)"
            .Item(1, 28).Value = "SPEED32(F)"
            .Item(1, 29).Value = "SPEED32(R)"
            .Item(1, 30).Value = "SPEED33(S)"
            .Item(1, 31).Value = "SPEED33(F)"
            .Item(1, 32).Value = "SPEED33(R)"
            .Item(1, 33).Value = "SPEED34(S)"
            .Item(1, 34).Value = "SPEED34(F)"
            .Item(1, 35).Value = "SPEED34(R)"
        End With

        With Me.DGV_7
            ' Rows 0 to 23 hold ESP speed and acceleration pairs for entries 11 to 34, so row =
            ' ((N - 1) * 4 + (M - 1)) * 2, plus 1 for the ACC row; ESP ACC21 is (4 + 0) * 2 + 1 =
            ' row 9.
            .Item(1, 0).Value = "ESP SPEED11"
            .Item(1, 1).Value = "ESP ACC11"
            .Item(1, 2).Value = "ESP SPEED12"
            .Item(1, 3).Value = "ESP ACC12"
            .Item(1, 4).Value = "ESP SPEED13"
            .Item(1, 5).Value = "ESP ACC13"
            .Item(1, 6).Value = "ESP SPEED14"
            .Item(1, 7).Value = "ESP ACC14"
            .Item(1, 8).Value = "ESP SPEED21"
            .Item(1, 9).Value = "ESP ACC21"
            .Item(1, 10).Value = "ESP SPEED22"
            .Item(1, 11).Value = "ESP ACC22"
            .Item(1, 12).Value = "ESP SPEED23"
            .Item(1, 13).Value = "ESP ACC23"
            .Item(1, 14).Value = "ESP SPEED24"
            .Item(1, 15).Value = "ESP ACC24"
            .Item(1, 16).Value = "ESP SPEED31"
            .Item(1, 17).Value = "ESP ACC31"
            .Item(1, 18).Value = "ESP SPEED32"
            .Item(1, 19).Value = "ESP ACC32"
            .Item(1, 20).Value = "ESP SPEED33"
            .Item(1, 21).Value = "ESP ACC33"
            .Item(1, 22).Value = "ESP SPEED34"
            .Item(1, 23).Value = "ESP ACC34"
            ' The GC block repeats the same pair layout offset by 24 rows and carries units in the
            ' caption; GC ACC32 is 24 + (2 * 4 + 1) * 2 + 1 = row 43.
            .Item(1, 24).Value = "GC SPEED11 [pulse/s]"
            .Item(1, 25).Value = "GC ACC11 [pulse/s2]"
            .Item(1, 26).Value = "GC SPEED12 [pulse/s]"
            .Item(1, 27).Value = "GC ACC12 [pulse/s2]"
            .Item(1, 28).Value = "GC SPEED13 [pulse/s]"
            .Item(1, 29).Value = "GC ACC13 [pulse/s2]"
            .Item(1, 30).Value = "GC SPEED14 [pulse/s]"
            .Item(1, 31).Value = "GC ACC14 [pulse/s2]"
            .Item(1, 32).Value = "GC SPEED21 [pulse/s]"
            .Item(1, 33).Value = "GC ACC21 [pulse/s2]"
            .Item(1, 34).Value = "GC SPEED22 [pulse/s]"
            .Item(1, 35).Value = "GC ACC22 [pulse/s2]"
            .Item(1, 36).Value = "GC SPEED23 [pulse/s]"
            .Item(1, 37).Value = "GC ACC23 [pulse/s2]"
            .Item(1, 38).Value = "GC SPEED24 [pulse/s]"
            .Item(1, 39).Value = "GC ACC24 [pulse/s2]"
            .Item(1, 40).Value = "GC SPEED31 [pulse/s]"
            .Item(1, 41).Value = "GC ACC31 [pulse/s2]"
            .Item(1, 42).Value = "GC SPEED32 [pulse/s]"
            .Item(1, 43).Value = "GC ACC32 [pulse/s2]"
            .Item(1, 44).Value = "GC SPEED33 [pulse/s]"
            .Item(1, 45).Value = "GC ACC33 [pulse/s2]"
            .Item(1, 46).Value = "GC SPEED34 [pulse/s]"
            .Item(1, 47).Value = "GC ACC34 [pulse/s2]"
        End With

        'SETTING4
        With Me.DGV_8
            ' Four triples numbered 1 to 3 in rows 0 to 11; the number sits mid-caption for the
            ' first three stems and at the end for ORG PRESET.
            .Item(1, 0).Value = "ORG1 SEL"
            .Item(1, 1).Value = "ORG2 SEL"
            .Item(1, 2).Value = "ORG3 SEL"
            .Item(1, 3).Value = "ORG1 DIR"
            .Item(1, 4).Value = "ORG2 DIR"
            .Item(1, 5).Value = "ORG3 DIR"
            .Item(1, 6).Value = "ORG1 OFFSET"
            .Item(1, 7).Value = "ORG2 OFFSET"
            .Item(1, 8).Value = "ORG3 OFFSET"
            .Item(1, 9).Value = "ORG PRESET1"
            .Item(1, 10).Value = "ORG PRESET2"
            .Item(1, 11).Value = "ORG PRESET3"
        End With

        With Me.DGV_9
            ' Each of ORG1 to ORG3 takes three rows in (S), (F), (R) order, so row = (n - 1) * 3 +
            ' k; ORG2(R) is 3 + 2 = row 5.
            .Item(1, 0).Value = "ORG1(S)"
            .Item(1, 1).Value = "ORG1(F)"
            .Item(1, 2).Value = "ORG1(R)"
            .Item(1, 3).Value = "ORG2(S)"
            .Item(1, 4).Value = "ORG2(F)"
            .Item(1, 5).Value = "ORG2(R)"
            .Item(1, 6).Value = "ORG3(S)"
            .Item(1, 7).Value = "ORG3(F)"
            .Item(1, 8).Value = "ORG3(R)"
        End With
        'SETTING5
        With Me.DGV_10
            ' Rows 0 to 5 list the three H captions first and then the three L captions, each
            ' numbered 1 to 3.
            .Item(1, 0).Value = "ESP ORG SPDH1"
            .Item(1, 1).Value = "ESP ORG SPDH2"
            .Item(1, 2).Value = "ESP ORG SPDH3"
            .Item(1, 3).Value = "ESP ORG SPDL1"
            .Item(1, 4).Value = "ESP ORG SPDL2"
            .Item(1, 5).Value = "ESP ORG SPDL3"
            ' From row 6 the GC speed/acc pairs follow in the order H1, H2, H3, L1, L2, L3, so
            ' pair i (counted from 0) starts at 6 + 2 * i; GC ORG ACCL2 is pair 4, row 6 + 8 + 1 =
            ' 15.
            .Item(1, 6).Value = "GC ORG SPDH1 [pulse/s]"
            .Item(1, 7).Value = "GC ORG ACCH1 [pulse/s2]"
            .Item(1, 8).Value = "GC ORG SPDH2 [pulse/s]"
            .Item(1, 9).Value = "GC ORG ACCH2 [pulse/s2]"
            .Item(1, 10).Value = "GC ORG SPDH3 [pulse/s]"
            .Item(1, 11).Value = "GC ORG ACCH3 [pulse/s2]"
            .Item(1, 12).Value = "GC ORG SPDL1 [pulse/s]"
            .Item(1, 13).Value = "GC ORG ACCL1 [pulse/s2]"
            .Item(1, 14).Value = "GC ORG SPDL2 [pulse/s]"
            .Item(1, 15).Value = "GC ORG ACCL2 [pulse/s2]"
            .Item(1, 16).Value = "GC ORG SPDL3 [pulse/s]"
            .Item(1, 17).Value = "GC ORG ACCL3 [pulse/s2]"
        End With

        With Me.DGV_11
            ' Seven triples numbered 1 to 3 in rows 0 to 20, so stem s (counted from 0) with
            ' number n sits at s * 3 + (n - 1); COR2 MODE is 6 * 3 + 1 = row 19.
            .Item(1, 0).Value = "CONT1"
            .Item(1, 1).Value = "CONT2"
            .Item(1, 2).Value = "CONT3"
            .Item(1, 3).Value = "INPOS1"
            .Item(1, 4).Value = "INPOS2"
            .Item(1, 5).Value = "INPOS3"
            .Item(1, 6).Value = "INP DEC1"
            .Item(1, 7).Value = "INP DEC2"
            .Item(1, 8).Value = "INP DEC3"
            .Item(1, 9).Value = "FBT SEL1"
            .Item(1, 10).Value = "FBT SEL2"
            .Item(1, 11).Value = "FBT SEL3"
            .Item(1, 12).Value = "FB SPEED1"
            .Item(1, 13).Value = "FB SPEED2"
            .Item(1, 14).Value = "FB SPEED3"
            .Item(1, 15).Value = "ZERO CONT1"
            .Item(1, 16).Value = "ZERO CONT2"
            .Item(1, 17).Value = "ZERO CONT3"
            .Item(1, 18).Value = "COR1 MODE"
            .Item(1, 19).Value = "COR2 MODE"
            .Item(1, 20).Value = "COR3 MODE"
        End With

        With Me.DGV_12
            ' A selector triple followed by plus and minus position triples in rows 0 to 8;
            ' -SOFTLMT POS1 is 2 * 3 + 0 = row 6.
            .Item(1, 0).Value = "SOFTLMT SEL1"
            .Item(1, 1).Value = "SOFTLMT SEL2"
            .Item(1, 2).Value = "SOFTLMT SEL3"
            .Item(1, 3).Value = "+SOFTLMT POS1"
            .Item(1, 4).Value = "+SOFTLMT POS2"
            .Item(1, 5).Value = "+SOFTLMT POS3"
            .Item(1, 6).Value = "-SOFTLMT POS1"
            .Item(1, 7).Value = "-SOFTLMT POS2"
            .Item(1, 8).Value = "-SOFTLMT POS3"
        End With
        'SETTING6 GCODE ハードWCS
        With Me.DGV_13
            ' Captions GC WCSab map to row (a - 1) * 3 + (b - 1), giving six groups of three; GC
            ' WCS52 is 4 * 3 + 1 = row 13, and GC WCS63 at row 17 is the last row written.
            .Item(1, 0).Value = "GC WCS11"
            .Item(1, 1).Value = "GC WCS12"
            .Item(1, 2).Value = "GC WCS13"
            .Item(1, 3).Value = "GC WCS21"
            .Item(1, 4).Value = "GC WCS22"
            .Item(1, 5).Value = "GC WCS23"
            .Item(1, 6).Value = "GC WCS31"
            .Item(1, 7).Value = "GC WCS32"
            .Item(1, 8).Value = "GC WCS33"
            .Item(1, 9).Value = "GC WCS41"
            .Item(1, 10).Value = "GC WCS42"
            .Item(1, 11).Value = "GC WCS43"
            .Item(1, 12).Value = "GC WCS51"
            .Item(1, 13).Value = "GC WCS52"
            .Item(1, 14).Value = "GC WCS53"
            .Item(1, 15).Value = "GC WCS61"
            .Item(1, 16).Value = "GC WCS62"
            .Item(1, 17).Value = "GC WCS63"
        End With

    End Sub

End Class
