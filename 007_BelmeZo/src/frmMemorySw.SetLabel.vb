' Fills column 1 of the DGVMem grid with the parameter names of a controller's memory switches,
' using one private routine per controller model or variant. Each routine writes fixed text to
' fixed row indices, so a row index names a parameter only within the layout of the routine that
' last ran. The four-axis and two-axis routines call SetLabelAll first and then overwrite rows 18
' and up, so anything SetLabelAll leaves in lower rows stays. The other routines start at row 0
' and touch only the rows they list, leaving later rows as they were. SetLabelMark204Com also
' reads Controller to choose the labels for rows 62 and above. No routine adds rows, so the grid
' must already hold enough rows and at least two columns, or the DataGridView indexer throws.
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------
    'F881 SETTING
    '------------------------------------------------------------------------------------------------------
    Private Sub SetLabelMark204SP()
        ' SetLabelAll must run before the assignments below: whatever it writes to rows 18 through
        ' 70 is replaced here, and rows it writes outside that range stay as it left them.
        Call SetLabelAll()
        With DGVMem
            .Item(1, 18).Value = "STAGE1 UNIT"
            .Item(1, 19).Value = "STAGE2 UNIT"
            .Item(1, 20).Value = "STAGE3 UNIT"
            .Item(1, 21).Value = "STAGE4 UNIT"
            ' This variant gives each axis two divide rows (M1, M2) instead of one. Together with
            ' the STEP block, that adds 8 rows compared with SetLabelMark204Com, so every later
            ' label sits 8 rows lower: BASE RATE1 is row 34 here but row 26 there.
            .Item(1, 22).Value = "DIVIDE1 M1"
            .Item(1, 23).Value = "DIVIDE1 M2"
            .Item(1, 24).Value = "DIVIDE2 M1"
            .Item(1, 25).Value = "DIVIDE2 M2"
            .Item(1, 26).Value = "DIVIDE3 M1"
            .Item(1, 27).Value = "DIVIDE3 M2"
            .Item(1, 28).Value = "DIVIDE4 M1"
            .Item(1, 29).Value = "DIVIDE4 M2"
            ' STEP1 to STEP4 occupy rows 30 to 33. No other layout in this class has these rows.
            .Item(1, 30).Value = "STEP1"
            .Item(1, 31).Value = "STEP2"
            .Item(1, 32).Value = "STEP3"
            .Item(1, 33).Value = "STEP4"
            ' Most blocks are four rows long, one per axis 1 to 4, so axis n of a block starting
            ' at row r is row r+n-1. For example, BASE RATE3 is 34+3-1 = 36.
            .Item(1, 34).Value = "BASE RATE1"
            .Item(1, 35).Value = "BASE RATE2"
            .Item(1, 36).Value = "BASE RATE3"
            .Item(1, 37).Value = "BASE RATE4"
            .Item(1, 38).Value = "TRG/LEV"
            .Item(1, 39).Value = "LS/LEV1"
            .Item(1, 40).Value = "LS/LEV2"
            .Item(1, 41).Value = "LS/LEV3"
            .Item(1, 42).Value = "LS/LEV4"
            ' MOVE, ORIGIN and ORG SEL follow the same four-rows-per-axis pattern. The single rows
            ' POSOUT, TRG WIDTH and MODE SEL between them are shared by all axes.
            .Item(1, 43).Value = "MOVE1"
            .Item(1, 44).Value = "MOVE2"
            .Item(1, 45).Value = "MOVE3"
            .Item(1, 46).Value = "MOVE4"
            .Item(1, 47).Value = "POSOUT"
            .Item(1, 48).Value = "TRG WIDTH"
            .Item(1, 49).Value = "MODE SEL"
            .Item(1, 50).Value = "ORIGIN1"
            .Item(1, 51).Value = "ORIGIN2"
            .Item(1, 52).Value = "ORIGIN3"
            .Item(1, 53).Value = "ORIGIN4"
            .Item(1, 54).Value = "ORG1 SEL"
            .Item(1, 55).Value = "ORG2 SEL"
            .Item(1, 56).Value = "ORG3 SEL"
            .Item(1, 57).Value = "ORG4 SEL"
            ' Each origin axis uses three consecutive rows (S, F, R), so ORGn (S) sits at
            ' 58+3*(n-1). For axis 4 that is 58+9 = 67, with F at 68 and R at 69.
            .Item(1, 58).Value = "ORG1 (S)"
            .Item(1, 59).Value = "ORG1 (F)"
            .Item(1, 60).Value = "ORG1 (R)"
            .Item(1, 61).Value = "ORG2 (S)"
            .Item(1, 62).Value = "ORG2 (F)"
            .Item(1, 63).Value = "ORG2 (R)"
            .Item(1, 64).Value = "ORG3 (S)"
            .Item(1, 65).Value = "ORG3 (F)"
            .Item(1, 66).Value = "ORG3 (R)"
            .Item(1, 67).Value = "ORG4 (S)"
            .Item(1, 68).Value = "ORG4 (F)"
            .Item(1, 69).Value = "ORG4 (R)"
            ' Row 70 is the last row this variant writes, so the grid needs at least 71 rows.
            .Item(1, 70).Value = "COMM/ACK"
        End With

    End Sub

    ''' <summary>
    ''' This is the same four-axis layout as the SP variant without the second divide row and
    ''' without STEP rows. Rows 18 to 61 are fixed, and what follows row 61 depends on Controller.
    ''' </summary>
    Private Sub SetLabelMark204Com()
        ' This call runs first for the same reason as in SetLabelMark204SP: rows 18 and up are
        ' then overwritten with this layout.
        Call SetLabelAll()
        With DGVMem
            .Item(1, 18).Value = "STAGE1 UNIT"
            .Item(1, 19).Value = "STAGE2 UNIT"
            .Item(1, 20).Value = "STAGE3 UNIT"
            .Item(1, 21).Value = "STAGE4 UNIT"
            ' There is one divide row per axis, so BASE RATE starts at row 26 here instead of 34.
            .Item(1, 22).Value = "DIVIDE1"
            .Item(1, 23).Value = "DIVIDE2"
            .Item(1, 24).Value = "DIVIDE3"
            .Item(1, 25).Value = "DIVIDE4"
            .Item(1, 26).Value = "BASE RATE1"
            .Item(1, 27).Value = "BASE RATE2"
            .Item(1, 28).Value = "BASE RATE3"
            .Item(1, 29).Value = "BASE RATE4"
            .Item(1, 30).Value = "TRG/LEV"
            .Item(1, 31).Value = "LS/LEV1"
            .Item(1, 32).Value = "LS/LEV2"
            .Item(1, 33).Value = "LS/LEV3"
            .Item(1, 34).Value = "LS/LEV4"
            .Item(1, 35).Value = "MOVE1"
            .Item(1, 36).Value = "MOVE2"
            .Item(1, 37).Value = "MOVE3"
            .Item(1, 38).Value = "MOVE4"
            .Item(1, 39).Value = "POSOUT"
            .Item(1, 40).Value = "TRG WIDTH"
            .Item(1, 41).Value = "MODE SEL"
            .Item(1, 42).Value = "ORIGIN1"
            .Item(1, 43).Value = "ORIGIN2"
            .Item(1, 44).Value = "ORIGIN3"
            .Item(1, 45).Value = "ORIGIN4"
            .Item(1, 46).Value = "ORG1 SEL"
            .Item(1, 47).Value = "ORG2 SEL"
            .Item(1, 48).Value = "ORG3 SEL"
            .Item(1, 49).Value = "ORG4 SEL"
            .Item(1, 50).Value = "ORG1 (S)"
            .Item(1, 51).Value = "ORG1 (F)"
            .Item(1, 52).Value = "ORG1 (R)"
            .Item(1, 53).Value = "ORG2 (S)"
            .Item(1, 54).Value = "ORG2 (F)"
            .Item(1, 55).Value = "ORG2 (R)"
            .Item(1, 56).Value = "ORG3 (S)"
            .Item(1, 57).Value = "ORG3 (F)"
            .Item(1, 58).Value = "ORG3 (R)"
            .Item(1, 59).Value = "ORG4 (S)"
            .Item(1, 60).Value = "ORG4 (F)"
            .Item(1, 61).Value = "ORG4 (R)"
            ' Controller picks the tail of the layout. For a value other than 4, 5, 6 or 7, no row
            ' above 61 is written here, and those rows keep whatever SetLabelAll put there.
            Select Case Controller
                ' With 5 or 6, COMM/ACK comes straight after the origin rows at 62, followed by
                ' four CONT rows and four INPOS rows, ending at row 70.
                Case 5, 6
                    .Item(1, 62).Value = "COMM/ACK"
                    .Item(1, 63).Value = "CONT1"
                    .Item(1, 64).Value = "CONT2"
                    .Item(1, 65).Value = "CONT3"
                    .Item(1, 66).Value = "CONT4"
                    .Item(1, 67).Value = "INPOS1"
                    .Item(1, 68).Value = "INPOS2"
                    .Item(1, 69).Value = "INPOS3"
                    .Item(1, 70).Value = "INPOS4"
                ' With 4, eight rate rows come first, alternating B and A per axis (axis n at
                ' 62+2*(n-1) and 63+2*(n-1)). This pushes COMM/ACK to row 70, and no CONT or INPOS
                ' rows are written.
                Case 4
                    .Item(1, 62).Value = "RATB1"
                    .Item(1, 63).Value = "RATA1"
                    .Item(1, 64).Value = "RATB2"
                    .Item(1, 65).Value = "RATA2"
                    .Item(1, 66).Value = "RATB3"
                    .Item(1, 67).Value = "RATA3"
                    .Item(1, 68).Value = "RATB4"
                    .Item(1, 69).Value = "RATA4"
                    .Item(1, 70).Value = "COMM/ACK"
                ' With 7, the tails of case 4 and case 5/6 are combined. Rows 62 to 70 match case
                ' 4, then CONT and INPOS take rows 71 to 78, so CONT1 lands 8 rows lower than in
                ' case 5/6 (71 vs 63).
                Case 7
                    .Item(1, 62).Value = "RATB1"
                    .Item(1, 63).Value = "RATA1"
                    .Item(1, 64).Value = "RATB2"
                    .Item(1, 65).Value = "RATA2"
                    .Item(1, 66).Value = "RATB3"
                    .Item(1, 67).Value = "RATA3"
                    .Item(1, 68).Value = "RATB4"
                    .Item(1, 69).Value = "RATA4"
                    .Item(1, 70).Value = "COMM/ACK"
                    .Item(1, 71).Value = "CONT1"
                    .Item(1, 72).Value = "CONT2"
                    .Item(1, 73).Value = "CONT3"
                    .Item(1, 74).Value = "CONT4"
                    .Item(1, 75).Value = "INPOS1"
                    .Item(1, 76).Value = "INPOS2"
                    .Item(1, 77).Value = "INPOS3"
                    .Item(1, 78).Value = "INPOS4"
            End Select
        End With

    End Sub


    'Add Start 2012/09/13
    Private Sub SetLabelSHOT302()

        ' Rows 18 and up are overwritten after this call, as in the other four-axis layouts.
        Call SetLabelAll()

        ' This two-axis model keeps the four-axis row positions of SetLabelSHOT304 and fills axis
        ' 3 and 4 slots with NOT USED. A given row index therefore means the same parameter for
        ' both models; BASE RATE1 is row 26 in both.
        With DGVMem
            .Item(1, 18).Value = "STAGE1 UNIT"
            .Item(1, 19).Value = "STAGE2 UNIT"
            ' NOT USED fills each slot the third and fourth axis would take in a four-row block.
            .Item(1, 20).Value = "NOT USED"
            .Item(1, 21).Value = "NOT USED"
            .Item(1, 22).Value = "DIVIDE1"
            .Item(1, 23).Value = "DIVIDE2"
            .Item(1, 24).Value = "NOT USED"
            .Item(1, 25).Value = "NOT USED"
            .Item(1, 26).Value = "BASE RATE1"
            .Item(1, 27).Value = "BASE RATE2"
            .Item(1, 28).Value = "NOT USED"
            .Item(1, 29).Value = "NOT USED"
            .Item(1, 30).Value = "TRG/LEV"
            .Item(1, 31).Value = "LS/LEV1"
            .Item(1, 32).Value = "LS/LEV2"
            .Item(1, 33).Value = "NOT USED"
            .Item(1, 34).Value = "NOT USED"
            .Item(1, 35).Value = "MOVE1"
            .Item(1, 36).Value = "MOVE2"
            .Item(1, 37).Value = "NOT USED"
            .Item(1, 38).Value = "NOT USED"
            .Item(1, 39).Value = "POSOUT"
            .Item(1, 40).Value = "TRG WIDTH"
            .Item(1, 41).Value = "MODE SEL"
            .Item(1, 42).Value = "ORIGIN1"
            .Item(1, 43).Value = "ORIGIN2"
            .Item(1, 44).Value = "NOT USED"
            .Item(1, 45).Value = "NOT USED"
            .Item(1, 46).Value = "ORG1 SEL"
            .Item(1, 47).Value = "ORG2 SEL"
            .Item(1, 48).Value = "NOT USED"
            .Item(1, 49).Value = "NOT USED"
            .Item(1, 50).Value = "ORG1 (S)"
            .Item(1, 51).Value = "ORG1 (F)"
            .Item(1, 52).Value = "ORG1 (R)"
            .Item(1, 53).Value = "ORG2 (S)"
            .Item(1, 54).Value = "ORG2 (F)"
            .Item(1, 55).Value = "ORG2 (R)"
            ' These six rows stand in for the ORG3 and ORG4 S/F/R triples of the four-axis layout.
            .Item(1, 56).Value = "NOT USED"
            .Item(1, 57).Value = "NOT USED"
            .Item(1, 58).Value = "NOT USED"
            .Item(1, 59).Value = "NOT USED"
            .Item(1, 60).Value = "NOT USED"
            .Item(1, 61).Value = "NOT USED"
            .Item(1, 62).Value = "COMM/ACK"
            .Item(1, 63).Value = "CONT1"
            .Item(1, 64).Value = "CONT2"
            .Item(1, 65).Value = "NOT USED"
            .Item(1, 66).Value = "NOT USED"
            .Item(1, 67).Value = "INPOS1"
            .Item(1, 68).Value = "INPOS2"
            .Item(1, 69).Value = "NOT USED"
            .Item(1, 70).Value = "NOT USED"
            ' From row 71 on, the blocks match SetLabelSHOT304 (emergency excitation, ACC CONT,
            ' CONFIG), again with the axis 3 and 4 rows padded.
            .Item(1, 71).Value = "EMG MT EXCT1"
            .Item(1, 72).Value = "EMG MT EXCT2"
            .Item(1, 73).Value = "NOT USED"
            .Item(1, 74).Value = "NOT USED"
            .Item(1, 75).Value = "ACC CONT1"
            .Item(1, 76).Value = "ACC CONT2"
            .Item(1, 77).Value = "NOT USED"
            .Item(1, 78).Value = "NOT USED"
            .Item(1, 79).Value = "CONFIG1"
            .Item(1, 80).Value = "CONFIG2"
            .Item(1, 81).Value = "NOT USED"
            .Item(1, 82).Value = "NOT USED"
            ' The three jog rows are single rows, not per axis, and sit at 83 to 85 in both SHOT
            ' layouts. The grid therefore needs at least 86 rows.
            .Item(1, 83).Value = "JOG_LINEAR"
            .Item(1, 84).Value = "JOG_X_SEL"
            .Item(1, 85).Value = "JOG_Y_SEL"

        End With

    End Sub

    ''' <summary>
    ''' The four-axis counterpart of SetLabelSHOT302 uses the same row positions, with real labels
    ''' wherever SHOT302 writes NOT USED. Rows 18 to 70 match SetLabelMark204Com with Controller 5
    ''' or 6.
    ''' </summary>
    Private Sub SetLabelSHOT304()

        Call SetLabelAll()

        With DGVMem
            .Item(1, 18).Value = "STAGE1 UNIT"
            .Item(1, 19).Value = "STAGE2 UNIT"
            .Item(1, 20).Value = "STAGE3 UNIT"
            .Item(1, 21).Value = "STAGE4 UNIT"
            .Item(1, 22).Value = "DIVIDE1"
            .Item(1, 23).Value = "DIVIDE2"
            .Item(1, 24).Value = "DIVIDE3"
            .Item(1, 25).Value = "DIVIDE4"
            .Item(1, 26).Value = "BASE RATE1"
            .Item(1, 27).Value = "BASE RATE2"
            .Item(1, 28).Value = "BASE RATE3"
            .Item(1, 29).Value = "BASE RATE4"
            .Item(1, 30).Value = "TRG/LEV"
            .Item(1, 31).Value = "LS/LEV1"
            .Item(1, 32).Value = "LS/LEV2"
            .Item(1, 33).Value = "LS/LEV3"
            .Item(1, 34).Value = "LS/LEV4"
            .Item(1, 35).Value = "MOVE1"
            .Item(1, 36).Value = "MOVE2"
            .Item(1, 37).Value = "MOVE3"
            .Item(1, 38).Value = "MOVE4"
            .Item(1, 39).Value = "POSOUT"
            .Item(1, 40).Value = "TRG WIDTH"
            .Item(1, 41).Value = "MODE SEL"
            .Item(1, 42).Value = "ORIGIN1"
            .Item(1, 43).Value = "ORIGIN2"
            .Item(1, 44).Value = "ORIGIN3"
            .Item(1, 45).Value = "ORIGIN4"
            .Item(1, 46).Value = "ORG1 SEL"
            .Item(1, 47).Value = "ORG2 SEL"
            .Item(1, 48).Value = "ORG3 SEL"
            .Item(1, 49).Value = "ORG4 SEL"
            .Item(1, 50).Value = "ORG1 (S)"
            .Item(1, 51).Value = "ORG1 (F)"
            .Item(1, 52).Value = "ORG1 (R)"
            .Item(1, 53).Value = "ORG2 (S)"
            .Item(1, 54).Value = "ORG2 (F)"
            .Item(1, 55).Value = "ORG2 (R)"
            .Item(1, 56).Value = "ORG3 (S)"
            .Item(1, 57).Value = "ORG3 (F)"
            .Item(1, 58).Value = "ORG3 (R)"
            .Item(1, 59).Value = "ORG4 (S)"
            .Item(1, 60).Value = "ORG4 (F)"
            .Item(1, 61).Value = "ORG4 (R)"
            .Item(1, 62).Value = "COMM/ACK"
            .Item(1, 63).Value = "CONT1"
            .Item(1, 64).Value = "CONT2"
            .Item(1, 65).Value = "CONT3"
            .Item(1, 66).Value = "CONT4"
            .Item(1, 67).Value = "INPOS1"
            .Item(1, 68).Value = "INPOS2"
            .Item(1, 69).Value = "INPOS3"
            .Item(1, 70).Value = "INPOS4"
            ' These rows extend the layout past row 70 with three more four-row blocks (71-74,
            ' 75-78, 79-82) before the single jog rows.
            .Item(1, 71).Value = "EMG MT EXCT1"
            .Item(1, 72).Value = "EMG MT EXCT2"
            .Item(1, 73).Value = "EMG MT EXCT3"
            .Item(1, 74).Value = "EMG MT EXCT4"
            .Item(1, 75).Value = "ACC CONT1"
            .Item(1, 76).Value = "ACC CONT2"
            .Item(1, 77).Value = "ACC CONT3"
            .Item(1, 78).Value = "ACC CONT4"
            .Item(1, 79).Value = "CONFIG1"
            .Item(1, 80).Value = "CONFIG2"
            .Item(1, 81).Value = "CONFIG3"
            .Item(1, 82).Value = "CONFIG4"
            .Item(1, 83).Value = "JOG_LINEAR"
            .Item(1, 84).Value = "JOG_X_SEL"
            .Item(1, 85).Value = "JOG_Y_SEL"
        End With

    End Sub
    'Add End 2012/09/13

    'Add Start 2013/07/12
    Private Sub SetLabelMark202AM()
        ' SetLabelAll runs first, as in the other layouts that start writing at row 18.
        Call SetLabelAll()

        ' This compact two-axis layout has no padding, so each block is two rows long and every
        ' label sits lower than in the four-axis layouts. For example, BASE RATE1 is row 22 here
        ' but row 26 in SetLabelMark204Com.
        With DGVMem
            .Item(1, 18).Value = "STAGE1 UNIT"
            .Item(1, 19).Value = "STAGE2 UNIT"
            .Item(1, 20).Value = "DIVIDE1"
            .Item(1, 21).Value = "DIVIDE2"
            .Item(1, 22).Value = "BASE RATE1"
            .Item(1, 23).Value = "BASE RATE2"
            .Item(1, 24).Value = "TRG/LEV"
            .Item(1, 25).Value = "LS/LEV1"
            .Item(1, 26).Value = "LS/LEV2"
            .Item(1, 27).Value = "MOVE1"
            .Item(1, 28).Value = "MOVE2"
            .Item(1, 29).Value = "POSOUT"
            .Item(1, 30).Value = "TRG WIDTH"
            .Item(1, 31).Value = "MODE SEL"
            ' Each origin axis still uses three rows (S, F, R): axis 1 takes rows 36 to 38 and
            ' axis 2 takes rows 39 to 41.
            .Item(1, 32).Value = "ORIGIN1"
            .Item(1, 33).Value = "ORIGIN2"
            .Item(1, 34).Value = "ORG1 SEL"
            .Item(1, 35).Value = "ORG2 SEL"
            .Item(1, 36).Value = "ORG1 (S)"
            .Item(1, 37).Value = "ORG1 (F)"
            .Item(1, 38).Value = "ORG1 (R)"
            .Item(1, 39).Value = "ORG2 (S)"
            .Item(1, 40).Value = "ORG2 (F)"
            .Item(1, 41).Value = "ORG2 (R)"
            ' The rate rows alternate B and A per axis, as in the Controller 4 tail of
            ' SetLabelMark204Com, and end at row 45 just before COMM/ACK.
            .Item(1, 42).Value = "RATB1"
            .Item(1, 43).Value = "RATA1"
            .Item(1, 44).Value = "RATB2"
            .Item(1, 45).Value = "RATA2"
            .Item(1, 46).Value = "COMM/ACK"
        End With
    End Sub

    ''' <summary>
    ''' Rows 18 to 46 are the same as SetLabelMark202AM. This layout adds only RIGID LEV1 and LEV2
    ''' at rows 47 and 48.
    ''' </summary>
    Private Sub SetLabelSHOT202AM()
        Call SetLabelAll()

        With DGVMem
            .Item(1, 18).Value = "STAGE1 UNIT"
            .Item(1, 19).Value = "STAGE2 UNIT"
            .Item(1, 20).Value = "DIVIDE1"
            .Item(1, 21).Value = "DIVIDE2"
            .Item(1, 22).Value = "BASE RATE1"
            .Item(1, 23).Value = "BASE RATE2"
            .Item(1, 24).Value = "TRG/LEV"
            .Item(1, 25).Value = "LS/LEV1"
            .Item(1, 26).Value = "LS/LEV2"
            .Item(1, 27).Value = "MOVE1"
            .Item(1, 28).Value = "MOVE2"
            .Item(1, 29).Value = "POSOUT"
            .Item(1, 30).Value = "TRG WIDTH"
            .Item(1, 31).Value = "MODE SEL"
            .Item(1, 32).Value = "ORIGIN1"
            .Item(1, 33).Value = "ORIGIN2"
            .Item(1, 34).Value = "ORG1 SEL"
            .Item(1, 35).Value = "ORG2 SEL"
            .Item(1, 36).Value = "ORG1 (S)"
            .Item(1, 37).Value = "ORG1 (F)"
            .Item(1, 38).Value = "ORG1 (R)"
            .Item(1, 39).Value = "ORG2 (S)"
            .Item(1, 40).Value = "ORG2 (F)"
            .Item(1, 41).Value = "ORG2 (R)"
            .Item(1, 42).Value = "RATB1"
            .Item(1, 43).Value = "RATA1"
            .Item(1, 44).Value = "RATB2"
            .Item(1, 45).Value = "RATA2"
            .Item(1, 46).Value = "COMM/ACK"
            ' These two rows are the only labels this layout writes past SetLabelMark202AM's last
            ' row, 46.
            .Item(1, 47).Value = "RIGID LEV1"
            .Item(1, 48).Value = "RIGID LEV2"
        End With
    End Sub
    'Add End 2013/07/12


    'Add Start 2015/10/07
    '-----------------------------------------------------------------------
    'F164 Setting
    '-----------------------------------------------------------------------
    Private Sub SetLabelMark503()

        ' Unlike the layouts above, this one does not call SetLabelAll and starts at row 0. Rows
        ' above 16 keep whatever an earlier routine left in them. Per-axis entries such as INPOS
        ' and DISP take three rows each here, one per axis.
        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "AXIS"
            .Item(1, 2).Value = "INTERFACE"
            .Item(1, 3).Value = "BAUDRATE"
            .Item(1, 4).Value = "DELIMIT"
            .Item(1, 5).Value = "GP-IB ADDR"
            .Item(1, 6).Value = "MODE SEL"
            .Item(1, 7).Value = "COMM/ACK"
            .Item(1, 8).Value = "SENSOR MODE"
            ' The AXIS row at index 1 pushes every later label down one row compared with
            ' SetLabelMark501, so INPOS1 is row 9 here but INPOS is row 8 there.
            .Item(1, 9).Value = "INPOS1"
            .Item(1, 10).Value = "INPOS2"
            .Item(1, 11).Value = "INPOS3"
            .Item(1, 12).Value = "DISP1"
            .Item(1, 13).Value = "DISP2"
            .Item(1, 14).Value = "DISP3"
            .Item(1, 15).Value = "SAMPLE"
            .Item(1, 16).Value = "FULLCL"
        End With

    End Sub

    ''' <summary>
    ''' This single-axis form of the same layout has no AXIS row and one INPOS and one DISP row. It
    ''' writes rows 0 to 11, which is 12 rows.
    ''' </summary>
    Private Sub SetLabelMark501()

        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "INTERFACE"
            .Item(1, 2).Value = "BAUDRATE"
            .Item(1, 3).Value = "DELIMIT"
            .Item(1, 4).Value = "GP-IB ADDR"
            .Item(1, 5).Value = "MODE SEL"
            .Item(1, 6).Value = "COMM/ACK"
            .Item(1, 7).Value = "SENSOR MODE"
            .Item(1, 8).Value = "INPOS"
            .Item(1, 9).Value = "DISP"
            .Item(1, 10).Value = "SAMPLE"
            .Item(1, 11).Value = "FULLCL"
        End With

    End Sub

    ''' <summary>
    ''' This two-axis form writes rows 0 to 14. It has the AXIS row and two INPOS and DISP rows, so
    ''' SAMPLE lands at 13, two rows above its position in the three-axis form.
    ''' </summary>
    Private Sub SetLabelMark502()

        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "AXIS"
            .Item(1, 2).Value = "INTERFACE"
            .Item(1, 3).Value = "BAUDRATE"
            .Item(1, 4).Value = "DELIMIT"
            .Item(1, 5).Value = "GP-IB ADDR"
            .Item(1, 6).Value = "MODE SEL"
            .Item(1, 7).Value = "COMM/ACK"
            .Item(1, 8).Value = "SENSOR MODE"
            .Item(1, 9).Value = "INPOS1"
            .Item(1, 10).Value = "INPOS2"
            .Item(1, 11).Value = "DISP1"
            .Item(1, 12).Value = "DISP2"
            .Item(1, 13).Value = "SAMPLE"
            .Item(1, 14).Value = "FULLCL"
        End With

    End Sub

    'Add Start 2012/06/13
    '-----------------------------------------------------------------------
    'Fine Focus “®"ìl Setting
    '-----------------------------------------------------------------------
    Private Sub SetLabelFINE501()

        ' Rows and positions match SetLabelMark501, and only the sensor, INPOS and DISP names
        ' carry an axis number. Rows from 12 on are not written.
        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "INTERFACE"
            .Item(1, 2).Value = "BAUDRATE"
            .Item(1, 3).Value = "DELIMIT"
            .Item(1, 4).Value = "GP-IB ADDR"
            .Item(1, 5).Value = "MODE SEL"
            .Item(1, 6).Value = "COMM/ACK"
            .Item(1, 7).Value = "SENSOR MODE1"
            .Item(1, 8).Value = "INPOS1"
            .Item(1, 9).Value = "DISP1"
            .Item(1, 10).Value = "SAMPLE"
            .Item(1, 11).Value = "FULLCL"
        End With

    End Sub

    '-----------------------------------------------------------------------
    'Fine Focusi2zlø›™©l Setting
    '-----------------------------------------------------------------------
    Private Sub SetLabelFINE502()

        ' This differs from SetLabelMark502 by one extra row, SENSOR MODE2. Every row from INPOS1
        ' on therefore shifts down by one: INPOS1 is row 10 here and row 9 there.
        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "AXIS"
            .Item(1, 2).Value = "INTERFACE"
            .Item(1, 3).Value = "BAUDRATE"
            .Item(1, 4).Value = "DELIMIT"
            .Item(1, 5).Value = "GP-IB ADDR"
            .Item(1, 6).Value = "MODE SEL"
            .Item(1, 7).Value = "COMM/ACK"
            .Item(1, 8).Value = "SENSOR MODE1"
            .Item(1, 9).Value = "SENSOR MODE2"
            .Item(1, 10).Value = "INPOS1"
            .Item(1, 11).Value = "INPOS2"
            .Item(1, 12).Value = "DISP1"
            .Item(1, 13).Value = "DISP2"
            .Item(1, 14).Value = "SAMPLE"
            .Item(1, 15).Value = "FULLCL"
        End With

    End Sub

    '-----------------------------------------------------------------------
    'Fine Focusi3ø›™©l Setting
    '-----------------------------------------------------------------------
    Private Sub SetLabelFINE503()
        ' SENSOR MODE, INPOS and DISP each take three rows, one per axis, so this is the longest
        ' of these layouts. It ends with FULLCL at row 18.
        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "AXIS"
            .Item(1, 2).Value = "INTERFACE"
            .Item(1, 3).Value = "BAUDRATE"
            .Item(1, 4).Value = "DELIMIT"
            .Item(1, 5).Value = "GP-IB ADDR"
            .Item(1, 6).Value = "MODE SEL"
            .Item(1, 7).Value = "COMM/ACK"
            .Item(1, 8).Value = "SENSOR MODE1"
            .Item(1, 9).Value = "SENSOR MODE2"
            .Item(1, 10).Value = "SENSOR MODE3"
            .Item(1, 11).Value = "INPOS1"
            .Item(1, 12).Value = "INPOS2"
            .Item(1, 13).Value = "INPOS3"
            .Item(1, 14).Value = "DISP1"
            .Item(1, 15).Value = "DISP2"
            .Item(1, 16).Value = "DISP3"
            .Item(1, 17).Value = "SAMPLE"
            .Item(1, 18).Value = "FULLCL"
        End With
    End Sub
    'Add End 2012/06/13

    'Add Start 2012/02/28
    Private Sub SetLabelFINE01()
        ' There is no GP-IB ADDR row, so MODE SEL is at row 4 rather than 5 as in SetLabelMark501.
        ' The four extra rows after FULLCL take this layout to row 14.
        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "INTERFACE"
            .Item(1, 2).Value = "BAUDRATE"
            .Item(1, 3).Value = "DELIMIT"
            .Item(1, 4).Value = "MODE SEL"
            .Item(1, 5).Value = "COMM/ACK"
            .Item(1, 6).Value = "SENSOR MODE"
            .Item(1, 7).Value = "INPOS"
            .Item(1, 8).Value = "DISP"
            .Item(1, 9).Value = "SAMPLE"
            .Item(1, 10).Value = "FULLCL"
            .Item(1, 11).Value = "BACK_LIGHT"
            .Item(1, 12).Value = "COUNT_DISP"
            .Item(1, 13).Value = "TRIGGER"
            .Item(1, 14).Value = "ABS_ORIGIN"
        End With
    End Sub
    'Add End 2012/02/28

    'Add Start 2013/07/11
    '------------------------------------------------------------------------------------------------------
    'ŒÅ‚É‚Ì‚Ý“®‚­Ž²‚Ì‚ä‚ç‚¬Memory Label
    '------------------------------------------------------------------------------------------------------
    'PKA ID 02
    Private Sub SetLabelPKAID02()
        ' Only rows 0 to 3 are written here. Rows after that keep their previous text, and
        ' SetLabelAll is not called.
        With DGVMem
            .Item(1, 0).Value = "FREQ"                 'Spindle Label
            .Item(1, 1).Value = "FREQ2"                'Spindle Label
            .Item(1, 2).Value = "DEGREE"               'Spindle Label
            .Item(1, 3).Value = "DEGREE2"              'Spindle Label
        End With
    End Sub
    'PDM ID 02
    Private Sub SetLabelPDMID02()
        ' Only rows 0 to 4 are written, with no SetLabelAll call, so later rows are left
        ' unchanged.
        With DGVMem
            .Item(1, 0).Value = "LOW STEP3"           'LOW STEP3
            .Item(1, 1).Value = "LOW STEP2"           'LOW STEP2
            .Item(1, 2).Value = "LOW STEP1"           'LOW STEP1
            .Item(1, 3).Value = "INI SPEED2"          'INI SPEED2
            .Item(1, 4).Value = "HIGH RESOLUTION"     'HIGH RESOLUTION
        End With
    End Sub
    'Add End 2013/07/11

    'Add Start 2014/02/19
    'SHOT702
    Private Sub SetLabelSHOT702()
        ' This layout starts at row 0 without calling SetLabelAll and writes 44 rows (0 to 43).
        ' Its labels use mixed case, unlike the upper-case layouts above.
        With DGVMem
            .Item(1, 0).Value = "Speed SEL"
            ' Each of the four speed settings takes three rows (S, F, R), so speed n starts at row
            ' 1+3*(n-1). For example, Speed4 starts at row 10 and ends at row 12.
            .Item(1, 1).Value = "Speed1(S)"
            .Item(1, 2).Value = "Speed1(F)"
            .Item(1, 3).Value = "Speed1(R)"
            .Item(1, 4).Value = "Speed2(S)"
            .Item(1, 5).Value = "Speed2(F)"
            .Item(1, 6).Value = "Speed2(R)"
            .Item(1, 7).Value = "Speed3(S)"
            .Item(1, 8).Value = "Speed3(F)"
            .Item(1, 9).Value = "Speed3(R)"
            .Item(1, 10).Value = "Speed4(S)"
            .Item(1, 11).Value = "Speed4(F)"
            .Item(1, 12).Value = "Speed4(R)"
            ' In this layout COMM/ACK comes straight after the speed rows, at row 13, ahead of the
            ' per-axis unit and divide rows.
            .Item(1, 13).Value = "COMM/ACK"
            .Item(1, 14).Value = "Stage1 Unit"
            .Item(1, 15).Value = "Stage2 Unit"
            .Item(1, 16).Value = "Divide1"
            .Item(1, 17).Value = "Divide2"
            .Item(1, 18).Value = "Base Rate1"
            .Item(1, 19).Value = "Base Rate2"
            ' This layout has three sensor-level pairs (L, O, N), two rows each, instead of the
            ' single LS/LEV block in the other layouts.
            .Item(1, 20).Value = "L sensor Level1"
            .Item(1, 21).Value = "L sensor Level2"
            .Item(1, 22).Value = "O sensor Level1"
            .Item(1, 23).Value = "O sensor Level2"
            .Item(1, 24).Value = "N sensor Level1"
            .Item(1, 25).Value = "N sensor Level2"
            .Item(1, 26).Value = "Move1"
            .Item(1, 27).Value = "Move2"
            .Item(1, 28).Value = "ORG1 SEL"
            .Item(1, 29).Value = "ORG2 SEL"
            ' Origin speeds use S/F/R triples per axis, as in the other layouts: axis 1 takes rows
            ' 30 to 32 and axis 2 takes rows 33 to 35.
            .Item(1, 30).Value = "ORG1 Speed(S)"
            .Item(1, 31).Value = "ORG1 Speed(F)"
            .Item(1, 32).Value = "ORG1 Speed(R)"
            .Item(1, 33).Value = "ORG2 Speed(S)"
            .Item(1, 34).Value = "ORG2 Speed(F)"
            .Item(1, 35).Value = "ORG2 Speed(R)"
            .Item(1, 36).Value = "ORG1 Pulse2"
            .Item(1, 37).Value = "ORG2 Pulse2"
            .Item(1, 38).Value = "Acceleration1"
            .Item(1, 39).Value = "Acceleration2"
            .Item(1, 40).Value = "EMG Excitation1"
            .Item(1, 41).Value = "EMG Excitation2"
            ' OUT Level and Flow Control are single rows shared by both axes, and they end the
            ' layout at row 43.
            .Item(1, 42).Value = "OUT Level"
            .Item(1, 43).Value = "Flow Control"
        End With
    End Sub
    'Add End 2014/02/19

End Class
