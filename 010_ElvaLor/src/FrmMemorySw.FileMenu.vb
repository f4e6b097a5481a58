' Runs the memory-switch editing form. On load it sets English captions when Language is False,
' checks that the memory-switch mode switch succeeded, and sets up which buttons are enabled. File
' > Open reads a CSV whose first line starts with "[MEMSW]" and stores the 259 value lines after
' it in MS_Data3 as 14 groups, one per tab. File > Save writes that same layout back. The group
' sizes in the two handlers must match, or a saved file will reload into the wrong slots. On close
' the form reports whether it could return to host mode and passes tMode_Ctl to SetFormat.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FrmMemorySw
	Inherits System.Windows.Forms.Form
	
	Public CDl1Open As OpenFileDialog
	Public CDl1Save As SaveFileDialog
	
	''' <summary>
	''' Passed to SetFormat when the form closes; nothing in this file assigns it.
	''' </summary>
	Public tMode_Ctl As Integer
	
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents CmdLoadMemorySw As System.Windows.Forms.Button
	
	Private Sub FrmMemorySw_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
		
		Dim iRtn As Boolean
		
		' Japanese is the default, so captions are only rewritten when Language is False. Tab
		' indexes 0 to 13 here match group indexes 0 to 13 in MS_Data3 and grids DGV_0 to DGV_13.
		If Language = False Then 
			Me.Text = "MemorySwitch"
			mnuFile.Text = "File"
			mnuFileOpen.Text = "Open"
			mnuFileSave.Text = "Save"
			mnuFileExit.Text = "Exit"
			
			CmdLoadMemorySw.Text = "Upload MemorySwitch"
			CmdSaveMemorySw.Text = "Download MemorySwitch"
			
			SSTab1.TabPages(0).Text = "General"
            SSTab1.TabPages(1).Text = "Interface"
            SSTab1.TabPages(2).Text = "Sensor"
            SSTab1.TabPages(3).Text = "Axis"
            SSTab1.TabPages(4).Text = "MotorDrv"
            SSTab1.TabPages(5).Text = "SpeedGeneral"
            SSTab1.TabPages(6).Text = "Speed SF/H"
            SSTab1.TabPages(7).Text = "Speed G/E"
            SSTab1.TabPages(8).Text = "ORGGeneral"
            SSTab1.TabPages(9).Text = "ORG SF/H"
            SSTab1.TabPages(10).Text = "ORG G/E"
            SSTab1.TabPages(11).Text = "FeedBack"
            SSTab1.TabPages(12).Text = "SoftLimit"
            SSTab1.TabPages(13).Text = "WCS"
			
			
			SSTab1.SelectedIndex = 0
			
			GroupBox_IP.Text = "IP address"
			
		End If 
		
		' If InMemorySwitchm returns False, the user sees an error and the form is asked to close.
		If InMemorySwitchm = False Then 
			If Language = True Then 
				MsgBox("メモリスイッチモードへ移行できませんでした。", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else 
				MsgBox("Could not switch to MmorySwitch mode.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If 
			Me.Close()
		End If 
		
		Label_IP.Text = "---.---.---.---"
		
		' The IP address group is shown only when HIT_Type is 1 and hidden when it is 0.
		If HIT_Type = 0 Then 
			GroupBox_IP.Visible = False
		ElseIf HIT_Type = 1 Then 
			GroupBox_IP.Visible = True
		End If 
		
		
		' The download button stays disabled until a file has been opened successfully.
		CmdSaveMemorySw.Enabled = False
		
		If std_IsTestable = True Then 
			CmdLoadMemorySw.Enabled = True
		Else 
			CmdLoadMemorySw.Enabled = False
		End If 
		
		
		StsBar1.Items(0).AutoSize = True
		
		
		' MemorySwitchCount and ReadMemFlg are shared with code outside this file and are reset on
		' every load.
		MemorySwitchCount = 171
		
		ReadMemFlg = False
		
		
	End Sub
	
	Private Sub FrmMemorySw_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		
		' The mode-switch result is only reported; the close is never cancelled, and SetFormat
		' runs in either case.
		If OutMemorySwitchm = False Then 
			If Language = True Then 
				MsgBox("ホストモードへ移行できませんでした。", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else 
				MsgBox("Could not switch to Host mode.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If 
		End If 
		
		SetFormat(tMode_Ctl)
		
		
	End Sub
	Public Sub MnuFile_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFile.Click
		
		' Save is offered only when the General grid has more than one row, i.e. after data has
		' been shown.
		If DGV_0.RowCount > 1 Then 
			mnuFileSave.Enabled = True
		Else 
			mnuFileSave.Enabled = False
		End If 
		
	End Sub
	
	
	Public Sub MnuFileExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileExit.Click
		Me.Close()
	End Sub
	
	
	Public Sub MnuFileOpen_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileOpen.Click
		
		Dim Msg1 As String
		
		Dim Msg2 As String
		Dim Sts As String
		Dim Buff As String
		
		Dim PathName As String
		Dim ParentPath As String
		
		Dim FileNo As Short
		
		
		Dim sCnt_Appr As Integer
		Dim sCnt_Hsg As Integer
		Dim sCnt_Others As Integer
		
		Dim i As Integer
		Dim j As Integer
		Dim k As Integer
		
		Try
			' Adds a trailing backslash to the application folder so the dialog starts inside it.
			If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then 
				ParentPath = My.Application.Info.DirectoryPath
			Else 
				ParentPath = My.Application.Info.DirectoryPath & "\"
			End If 
			
			'ファイルダイアログを表示
			
			If Language = True Then 
				Msg1 = "テキストファイル"
				Msg2 = "すべてのファイル"
				
			Else 
				Msg1 = "Text Files"
				Msg2 = "All Files"
				
			End If 
			
			
			With CDl1Open 
				
				.FileName = ""
				.Filter = Msg1 & "(*.CSV)|*.CSV|" & Msg2 & "(*.*)|*.*"
				If Language = True Then 
					.Title = "開く"
				Else 
					.Title = "Open"
				End If 
				.InitialDirectory = ParentPath
				.DefaultExt = "*.CSV"
				.ShowReadOnly = False
				.CheckFileExists = True
				.CheckPathExists = True
				' Cancelling leaves through Exit Sub, so the Finally block still runs.
				If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
				
				
				
			End With 
			
			
			FileNo = FreeFile()
			
	        FileOpen(FileNo, CDl1Open.FileName, OpenMode.Input)
			
			
			Buff = LineInput(FileNo)
			' Only the first 7 characters of the header line are compared, so extra text after
			' "[MEMSW]" is accepted.
			If Mid(Buff, 1, 7) <> "[MEMSW]" Then 
				If Language = True Then 
					MsgBox("無効なファイルです。", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else 
					MsgBox("It is invalid file.", MsgBoxStyle.Critical, My.Application.Info.Title)
				End If 
				
				FileClose(FileNo)
				Exit Sub
			End If 
			
			' The grids are prepared before any values are read, and the first cell of the General
			' grid gets focus.
			Call ReadyDispMemorySw()
			
			SSTab1.SelectedIndex = 0
			DGV_0.Item(2, 0).Selected = True
			DGV_0.FirstDisplayedScrollingRowIndex = 0
			Call DGV_0.Focus()
			
			i = 0
			j = 0
			k = 0
			Do Until EOF(FileNo)
				Buff = LineInput(FileNo)
				MS_Data3.Data(i).Value(j) = Buff
				j = j + 1
				k = k + 1
				
				Select Case k
					Case 11
					Case 21
					Case 30
					Case 73
					Case 82
					Case 88
					Case 124
					Case 172
					Case 184
					Case 193
					Case 211
					Case 232
					Case 241
					Case 259
					Case Else
						GoTo Next_Loop
				End Select
				
				i = i + 1
				j = 0
				
Next_Loop: 
			Loop 
			
			' GetMemoryHit runs only after every group has been filled from the file.
			GetMemoryHit()
			
			CmdSaveMemorySw.Enabled = True
			
			' The Save/download button is enabled and ReadMemFlg is cleared only after a read
			' finishes without error.
			ReadMemFlg = False
			
		Catch ex As Exception
			' Both the legacy Err details and the full exception text are shown, in two separate
			' message boxes.
			MsgBox("[frmMemorySw mnuFileOpen_Click]" & vbCrLf & CStr(Err.Number) & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
			MsgBox("MemorySwitch load error !" & vbCrLf & ex.Message & vbCrLf & ex.ToString(), MsgBoxStyle.Critical, My.Application.Info.Title)
		Finally
			FileClose(FileNo)
		End Try
    End Sub


    Public Sub MnuFileSave_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileSave.Click
        Dim Msg1 As String
		Dim Msg2 As String

		Dim Buff As String
		
		Dim PathName As String
		Dim ParentPath As String
		
		Dim FileNo As Short
		Dim i As Short
		Dim j As Short
		
		Try
			If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then 
				ParentPath = My.Application.Info.DirectoryPath
			Else 
				ParentPath = My.Application.Info.DirectoryPath & "\"
			End If 
			
			'ファイルダイアログを表示
			
			If Language = True Then 
				Msg1 = "テキストファイル"
				Msg2 = "すべてのファイル"
				
			Else 
				Msg1 = "Text Files"
				Msg2 = "All Files"
				
			End If 
			
			
			With CDl1Save 
				
				.FileName = ""
				.Filter = Msg1 & "(*.CSV)|*.CSV|" & Msg2 & "(*.*)|*.*"
				If Language = True Then 
					.Title = "保存"
				Else 
					.Title = "Save"
				End If 
				.InitialDirectory = ParentPath
				.DefaultExt = "*.CSV"
				.OverwritePrompt = True
				If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
				
			End With 
			
			FileNo = FreeFile()
			
	        FileOpen(FileNo, CDl1Save.FileName, OpenMode.Output)

	        ' Writes the same header that the open handler checks for.
	        PrintLine(FileNo, "[MEMSW]")
			
			' For each group, j is the last slot index, so j plus 1 lines are written. For
			' example, General writes Value(0) to Value(10), which is 11 lines. The 14 groups
			' total 259 lines, the same totals the open handler uses to split groups.
			For i = 0 To 13
				If i = 0 Then 
					j = 10 ' General
				ElseIf i = 1 Then 
					j = 9  ' Interface
				ElseIf i = 2 Then 
					j = 8 ' Sensor
				ElseIf i = 3 Then 
					j = 42  ' Axis
				ElseIf i = 4 Then 
					j = 8 ' MotorDrv
				ElseIf i = 5 Then 
					j = 5  ' SpeedGeneral
				ElseIf i = 6 Then 
					j = 35 ' Speed SF/H
				ElseIf i = 7 Then 
					j = 47  ' Speed G/E
				ElseIf i = 8 Then 
					j = 11  ' ORGGeneral
				ElseIf i = 9 Then 
					j = 8 ' ORG SF/H
				ElseIf i = 10 Then 
					j = 17 ' ORG G/E
				ElseIf i = 11 Then 
					j = 20 ' FeedBack
				ElseIf i = 12 Then 
					j = 8  ' SoftLimit
				ElseIf i = 13 Then 
					j = 17 ' WCS
				Else 
					j = 0
				End If 
				Dim iCnt As Short
				For iCnt = 0 To j
					PrintLine(FileNo, MS_Data3.Data(i).Value(iCnt))
				Next 
			Next 
			
		Catch ex As Exception
			MsgBox("[frmMemorySw mnuFileSave_Click]" & vbCrLf & CStr(Err.Number) & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
			MsgBox("MemorySwitch save error !" & vbCrLf & ex.Message & vbCrLf & ex.ToString(), MsgBoxStyle.Critical, My.Application.Info.Title)
		Finally
			FileClose(FileNo)
		End Try
		
	End Sub
	Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SSTab1.SelectedIndexChanged

        ' The Static initializer runs only on the first call; later, the value is overwritten at
        ' the end of each call but never read.
        Static sOldIndex As Short = SSTab1.SelectedIndex
        Dim sNewIndex As Short
        ' Tab index selects the grid directly, so this array's order must match the tab order.
        Dim vDGV() As DataGridView = {DGV_0, DGV_1, DGV_2, DGV_3, DGV_4, DGV_5, DGV_6, DGV_7, DGV_8, DGV_9, DGV_10, DGV_11, DGV_12, DGV_13}

        sNewIndex = SSTab1.SelectedIndex

        ' DGV_0 being empty is taken to mean no data is displayed yet, so no grid gets focus.
        If Me.DGV_0.RowCount = 0 Then Exit Sub
        ' Each tab switch puts the selection on column 2, row 0 of the new grid, scrolls it to the
        ' top, and hides the CmbInput editor.
        vDGV(sNewIndex)(2, 0).Selected = True
        vDGV(sNewIndex).FirstDisplayedScrollingRowIndex = 0
        Call vDGV(sNewIndex).Focus()
        Me.CmbInput.Visible = False

        sOldIndex = SSTab1.SelectedIndex
    End Sub
End Class
