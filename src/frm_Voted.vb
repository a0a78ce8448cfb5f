''' <summary>
''' Lets the user fill in up to 20 vote rows. Each row has a first-column choice and a second-column
''' final vote, and the second column is tallied to pick one player, who is then marked dead. Load
''' builds the labels, links and radio buttons, and the list of eligible players from GameProv.
''' Clicking a label opens ctx_PLList, which MenuBuild fills, and the chosen item is written into
''' the label remembered in PopMenuLabel. Button1 turns the rows into display lines and a tally,
''' stores them for the caller to read through VoteAry and Rinch, and closes; Button2 closes without
''' setting them.
''' </summary>
Public Class frm_Voted
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Number of vote rows; each row has two labels and two links, so the label and link arrays
	''' hold 40 entries and the radio array 20.
	''' </summary>
	Const C_VOTE_BOXES As Integer = 20
	
	Dim PLList As ArrayList
	Dim lblArray(C_VOTE_BOXES * 2 - 1) As Label
	Dim lnkArray(C_VOTE_BOXES * 2 - 1) As LinkLabel
	Dim OptArray(C_VOTE_BOXES - 1) As RadioButton
	
	''' <summary>
	''' Label whose click opened the popup menu; every menu handler writes its result into this
	''' label's text.
	''' </summary>
	Dim PopMenuLabel As Object
	
	''' <summary>
	''' Both results stay Nothing if the form is closed through Button2.
	''' </summary>
	Dim AryRetVal As ArrayList
	Dim sRetRinch As String
	Public ReadOnly Property VoteAry() As ArrayList
		Get
			VoteAry = AryRetVal
		End Get
	End Property
	
	Public ReadOnly Property Rinch() As String
		Get
			Rinch = sRetRinch
		End Get
	End Property
	
	Private Sub frm_Voted_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim Lp As Integer
		Dim Buf As String
		
		
		'登場人物のリストアップ
		PLList = New ArrayList
		For Lp = 0 To GameProv.PLCount
			Buf = GameProv.PLNameD(Lp)
			' Only named players other than the moderator (YAKU_SIKAI) are listed.
			If Buf <> "" AndAlso GameProv.Player(Lp).iYaku <> YAKU_SIKAI Then
				PLList.Add(Buf)
			End If
		Next Lp
		
		
		'発言NoのLabel
		For Lp = 0 To C_VOTE_BOXES * 2 - 1
			lblArray(Lp) = New Label
			' Even indices go in the left column and odd indices in the right, two per row, 24
			' pixels apart; index 5 lands at x 127, y 60.
			lblArray(Lp).Location = New System.Drawing.Point(12 + 115 * (Lp Mod 2), 12 + 24 * (Lp \ 2))
			lblArray(Lp).Name = "lbl_Room" & Lp.ToString
			lblArray(Lp).Size = New System.Drawing.Size(104, 16)
			lblArray(Lp).Tag = (Lp)
			lblArray(Lp).Text = ""
			lblArray(Lp).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
			AddHandler lblArray(Lp).Click, AddressOf lbl_Click
			Panel1.Controls.Add(lblArray(Lp))
		Next 
		
		For Lp = 0 To C_VOTE_BOXES * 2 - 1
			lnkArray(Lp) = New LinkLabel
			lnkArray(Lp).AutoSize = True
			lnkArray(Lp).Location = New System.Drawing.Point(237 + 32 * (Lp Mod 2), 12 + 24 * (Lp \ 2))
			lnkArray(Lp).Name = "lnk_Act" & Lp.ToString
			lnkArray(Lp).Size = New System.Drawing.Size(30, 16)
			lnkArray(Lp).Tag = (Lp)
			Select Case (Lp Mod 2)
				Case 0
					lnkArray(Lp).Text = "自票"
				Case Else
					lnkArray(Lp).Text = "〃"
			End Select
			AddHandler lnkArray(Lp).Click, AddressOf lnk_Click
			Panel1.Controls.Add(lnkArray(Lp))
		Next 
		' The right link of row 0 would copy from index -1, which does not exist, so it is
		' disabled.
		lnkArray(1).Enabled = False
		
		
		'Optionタイプのボタン
		For Lp = 0 To C_VOTE_BOXES - 1
			OptArray(Lp) = New RadioButton()
			OptArray(Lp).Location = New System.Drawing.Point(297, 12 + 24 * Lp)
			OptArray(Lp).Name = "opt_Edit" & Lp.ToString
			OptArray(Lp).Size = New System.Drawing.Size(16, 16)
			OptArray(Lp).Tag = (Lp)
			OptArray(Lp).Text = ""
			OptArray(Lp).Visible = False
			Panel1.Controls.Add(OptArray(Lp))
		Next Lp
		OptArray(0).Checked = True
		
		' The scroll range lets the tall Panel1 slide inside Panel2, with the scroll value used as
		' Panel1's negative top offset.
		Scr_Panel.Maximum = Panel1.Height - Panel2.Height + 8
		Panel1.Top = -Scr_Panel.Value
	End Sub
	
	Private Sub VScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Scr_Panel.Scroll
		Panel1.Top = -Scr_Panel.Value
	End Sub
	
	Private Sub lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		'ポップアップメニューを作る キャラ一覧から選ぶためのもの
		If (CInt(sender.TAG) Mod 2) = 0 And GameProv.Config.CfgSys.AutoFilter Then
			MenuBuild(True) '同じ名前を表示しない
		Else
			MenuBuild(False) '同じ名前を表示出来る
		End If
		
		PopMenuLabel = sender
		ctx_PLList.Show(sender, New System.Drawing.Point(5, 5))
	End Sub
	
	Private Sub lnk_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim Tmp As LinkLabel
		Dim Index As Integer
		
		Tmp = sender
		Index = Tmp.Tag
		
		' A left link copies its row's left name into the right cell if the left cell is not
		' blank; a right link repeats the right cell of the row above, even when that cell is
		' blank.
		If (Index Mod 2) = 0 Then
			If lblArray(Index).Text <> "" Then
				lblArray(Index + 1).Text = lblArray(Index).Text
			End If
		Else
			lblArray(Index).Text = lblArray(Index - 2).Text
		End If
	End Sub
	
	
	Private Sub MenuBuild(ByVal bSkipSw As Boolean)
		Dim iSw As Integer
		Dim Lp As Integer, Lp2 As Integer
		Dim Cast As Integer
		
		iSw = 0
		PLList.Sort()
		
		'ポップアップメニューを一旦クリア
		ctx_PLList.MenuItems.Clear()
		
		'自分以外の場所に、はいor いいえ　を設定してる場合
		If bSkipSw = False Then
			' Only right-column labels are read, and the last non-empty one decides. VOTE_YES or
			' VOTE_NO gives 1, which hides the names; other text gives -1, which hides yes and no;
			' if all are blank, iSw stays 0 and both are shown.
			Lp = 1
			Do Until Lp > C_VOTE_BOXES * 2 - 1
				If lblArray(Lp).Text = VOTE_YES Or lblArray(Lp).Text = VOTE_NO Then
					iSw = 1
				ElseIf lblArray(Lp).Text <> "" Then
					iSw = -1
				End If
				Lp = Lp + 2
			Loop
		End If
		
		For Lp = 0 To PLList.Count - 1
			If Not (chk_DeadOmit.Checked AndAlso GameProv.Player(GameProv.PLSearch(CStr(PLList(Lp)))).bDead) Then
				Cast = 0
				
				'自分以外を調査する場合（同じ人物の重複を除去）
				If bSkipSw Then
					' Cast 99 marks a name already present in a left-column label, so that name is
					' left out of the menu.
					Lp2 = 0
					Do Until Lp2 > C_VOTE_BOXES * 2 - 1
						If lblArray(Lp2).Text = CStr(PLList(Lp)) Then Cast = 99
						Lp2 = Lp2 + 2
					Loop
				End If
				
				If (Cast < 99) And (iSw <> 1) Then
					ctx_PLList.MenuItems.Add(CStr(PLList(Lp)), New System.EventHandler(AddressOf mnu_PLList_Click))
				End If
			End If
		Next Lp
		
		If iSw <> -1 And bSkipSw = False Then
			If ctx_PLList.MenuItems.Count > 0 Then
				ctx_PLList.MenuItems.Add("-")
			End If
			ctx_PLList.MenuItems.Add(VOTE_YES, New System.EventHandler(AddressOf mnu_PLList_Click))
			ctx_PLList.MenuItems.Add(VOTE_NO, New System.EventHandler(AddressOf mnu_PLList_Click))
		End If
		
		' A separator is added only when something comes before it; the blank and manual-entry
		' items are always added last.
		If ctx_PLList.MenuItems.Count > 0 Then
			ctx_PLList.MenuItems.Add("-")
		End If
		
		ctx_PLList.MenuItems.Add("空白(&E)", New System.EventHandler(AddressOf mnu_Empty_Click))
		ctx_PLList.MenuItems.Add("手入力(&H)", New System.EventHandler(AddressOf mnu_Hand_Click))
	End Sub
	
	Private Sub mnu_PLList_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		'キャラ名の選択が行われた場合
		PopMenuLabel.TEXT = sender.TEXT
	End Sub
	
	
	Private Sub mnu_Hand_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		'手入力の場合
		Dim n As String
		n = InputBox("キャラ名と役を入力して下さい", "手入力")
		If n <> "" Then
			PopMenuLabel.TEXT = n
		End If
	End Sub
	
	Private Sub mnu_Empty_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		PopMenuLabel.TEXT = ""
	End Sub
	
	
	Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
		Close()
	End Sub
	
	Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
		
		Dim VoteAry, ShowTextAry, RinchAry As ArrayList
		Dim Lp, Lp2, Anc, Cast As Integer
		Dim sTmp, sLast As String
		Dim Chk As Integer
		
		
		Chk = 0 'はいいいえのチェック時の動作を決定する
		
		ShowTextAry = New ArrayList '表示すべき文字列
		VoteAry = New ArrayList '票読み用配列
		RinchAry = New ArrayList '最終投票リスト
		
		ShowTextAry.Clear()
		
		For Lp = 0 To C_VOTE_BOXES - 1
			
			VoteAry.Clear()
			
			For Lp2 = 0 To 1
				
				If lblArray(Lp * 2 + Lp2).Text <> "" Then
					
					'値を配列に確保
					VoteAry.Add(lblArray(Lp * 2 + Lp2).Text)
					' Both cells go into the row's display list, but only the right cell counts as
					' a final vote.
					If Lp2 Mod 2 = 1 Then
						'実投票を記録
						RinchAry.Add(lblArray(Lp * 2 + Lp2).Text)
					End If
					
				End If
				
			Next Lp2
			
			'1人だけの行：片方だけ入力
			If VoteAry.Count = 1 Then
				
				' The question is asked only at the first one-sided row. Yes skips such rows, No
				' keeps them as single-name lines, and Cancel leaves without closing or setting
				' results.
				If Chk = 0 Then '１回目のみ
					Dim r As MsgBoxResult
					r = MsgBox("投票が片方しか記入されていない行があります。" & vbCrLf & _
					"そのような行は読み飛ばして出力してもよろしいですか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Nothing)
					
					Select Case r
						Case MsgBoxResult.Yes
							Chk = 1
						Case MsgBoxResult.No
							Chk = 2
						Case MsgBoxResult.Cancel
							Exit Sub
					End Select
				End If
				
				' When skipping, a right-only row has already added its name to RinchAry, so that
				' last entry is removed; a left-only row added nothing.
				If Chk = 1 And lblArray(Lp * 2 + 1).Text <> "" Then
					RinchAry.RemoveAt(RinchAry.Count - 1)
					Continue For
				ElseIf Chk = 1 Then
					Continue For
				End If
			End If
			
			' A full row becomes "A → B"; a one-sided row that is kept shows just its one name.
			If VoteAry.Count <> 0 Then
				sTmp = ""
				
				For Lp2 = 0 To VoteAry.Count - 1
					If Lp2 <> 0 Then
						sTmp = sTmp & " → "
					End If
					sTmp = sTmp & VoteAry(Lp2)
				Next Lp2
				ShowTextAry.Add(sTmp)
			End If
		Next Lp
		
		Anc = 1
		sLast = "なし"
		Cast = 0
		
		
		RinchAry.Sort()
		
		' Sorting groups equal votes; the appended "なし" closes the last real group so that the
		' loop below scores it.
		RinchAry.Add("なし")
		
		sTmp = RinchAry(0)
		For Lp = 1 To RinchAry.Count - 1
			If sTmp = RinchAry(Lp) Then
				Anc = Anc + 1
			Else
				' The sorted votes are counted in runs: a run equal to the best so far sets the
				' result to "なし", and a longer run takes over. For A,A,B,B,C, A sets the best to
				' 2, B ties it and gives "なし", and C with 1 changes nothing. With no votes the
				' loop is skipped and the result is "なし".
				If Anc = Cast Then sLast = "なし"
				If Anc > Cast Then
					Cast = Anc
					sLast = sTmp
				End If
				Anc = 1
				sTmp = RinchAry(Lp)
			End If
		Next Lp
		' VOTE_YES maps to blank and VOTE_NO to "なし"; unless chk_Kessen is checked, "なし" then
		' becomes blank too.
		If sLast = VOTE_YES Then
			sLast = ""
		ElseIf sLast = VOTE_NO Then
			sLast = "なし"
		End If
		
		If chk_Kessen.Checked = False And sLast = "なし" Then
			sLast = ""
		End If
		
		
		' Only a result that PLSearch finds among the players is marked dead; -1 means no match.
		Lp2 = GameProv.PLSearch(sLast)
		If Lp2 <> -1 Then
			GameProv.Player(Lp2).bDead = True
		End If
		
		sRetRinch = sLast
		AryRetVal = ShowTextAry
		Close()
	End Sub
End Class
