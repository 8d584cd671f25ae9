' Edits one track held in the shared trackdata byte array. On load it lists the track's pieces and
' fills the header controls. The user can then insert, delete and flag pieces, and Command1 writes
' everything back. Each piece is a byte pair from offset 196 on: a piece code, shown as the
' matching List1 entry, and a flag byte kept as the List2 item's ItemData. The check boxes and
' txtboost both show and rebuild the selected piece's flag byte.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class Form2
	Inherits System.Windows.Forms.Form
	
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As Form2
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Hands out one shared form, building a new one when none exists or the last one was disposed;
	''' m_InitializingDefInstance is True only while that constructor runs.
	''' </summary>
	Public Shared Property DefInstance() As Form2
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Form2()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
	Private Sub chkcol2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcol2.CheckStateChanged
		
		If List2.SelectedIndex <> System.Windows.Forms.ListBox.NoMatches Then
			' Packs the flag byte as lift 128, inverted 64, colour 1 32, colour 2 16, plus the
			' boost value. For example, lift and colour 1 checked with a boost of 5 give 128 + 32
			' + 5 = 165. A boost over 15 adds into the flag bits, and non-numeric txtboost text
			' throws.
			VB6.SetItemData(List2, List2.SelectedIndex, CInt(chkLift.CheckState * 128 + chkInv.CheckState * 64 + chkcolor1.CheckState * 32 + chkcol2.CheckState * 16 + CDbl(txtboost.Text)))
		End If
		
	End Sub
	
	Private Sub chkcolor1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcolor1.CheckStateChanged
		
		If List2.SelectedIndex <> System.Windows.Forms.ListBox.NoMatches Then
			' Uses the same packing as the colour 2 handler, so a change to any check box rewrites
			' the whole byte.
			VB6.SetItemData(List2, List2.SelectedIndex, CInt(chkLift.CheckState * 128 + chkInv.CheckState * 64 + chkcolor1.CheckState * 32 + chkcol2.CheckState * 16 + CDbl(txtboost.Text)))
		End If
		
	End Sub
	
	Private Sub chkInv_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkInv.CheckStateChanged
		
		If List2.SelectedIndex <> System.Windows.Forms.ListBox.NoMatches Then
			VB6.SetItemData(List2, List2.SelectedIndex, CInt(chkLift.CheckState * 128 + chkInv.CheckState * 64 + chkcolor1.CheckState * 32 + chkcol2.CheckState * 16 + CDbl(txtboost.Text)))
		End If
		
	End Sub
	
	Private Sub chkLift_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLift.CheckStateChanged
		
		If List2.SelectedIndex <> System.Windows.Forms.ListBox.NoMatches Then
			VB6.SetItemData(List2, List2.SelectedIndex, CInt(chkLift.CheckState * 128 + chkInv.CheckState * 64 + chkcolor1.CheckState * 32 + chkcol2.CheckState * 16 + CDbl(txtboost.Text)))
		End If
		
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		' Header values sit at fixed offsets; CByte throws on text outside 0 to 255, which stops
		' the save partway through.
		trackdata(37) = CByte(Text1.Text)
		trackdata(36) = CByte(Text2.Text)
		trackdata(40) = CByte(Text3.Text)
		trackdata(6) = CByte(Combo3.SelectedIndex)
		trackdata(0) = CByte(Combo1.SelectedIndex)
		trackdata(1) = CByte(Combo2.SelectedIndex)
		Dim piece As Integer
		For piece = 0 To List2.Items.Count - 1
			' The piece code is read back from the item's first two characters as hex, so "1A"
			' gives 26, and every List2 entry must begin with two hex digits.
			trackdata(2 * piece + 196) = CByte("&H" & Microsoft.VisualBasic.Left(VB6.GetItemString(List2, piece), 2))
			trackdata(2 * piece + 196 + 1) = CByte(VB6.GetItemData(List2, piece))
		Next piece
		MsgBox(VB6.GetItemString(List2, List2.Items.Count - 1))
		' Shows the flag byte just written for the last piece; with three pieces that is
		' trackdata(201).
		MsgBox(trackdata(2 * List2.Items.Count + 196 - 1))
		
	End Sub
	
	Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim offset As Integer
		' Reads at most 3931 pairs, ending at offset 8056. The pair whose code is 255 is added
		' before the loop exits, so that end marker stays in the list and Command1 writes it back.
		For offset = 196 To 8057 Step 2
			' The code byte is used directly as a List1 index.
			List2.Items.Add(VB6.GetItemString(List1, trackdata(offset)))
			VB6.SetItemData(List2, List2.Items.Count - 1, trackdata(offset + 1))
			If trackdata(offset) = 255 Then Exit For
		Next offset
		Combo1.SelectedIndex = trackdata(0)
		Combo2.SelectedIndex = trackdata(1)
		Combo3.SelectedIndex = trackdata(6)
		Text1.Text = CStr(trackdata(37))
		Text2.Text = CStr(trackdata(36))
		Text3.Text = CStr(trackdata(40))
		
	End Sub
	
	Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick
		
		Dim insertAt As Integer = List2.SelectedIndex
		' A piece is added before the selected one, so nothing is added with none selected.
		If insertAt = System.Windows.Forms.ListBox.NoMatches Then Exit Sub
		List2.Items.Insert(insertAt, VB6.GetItemString(List1, List1.SelectedIndex))
		' A new piece starts with all flags clear and a boost of 0.
		VB6.SetItemData(List2, insertAt, 0)
		' The selection may now be the new piece at the same index, which raises no change, so the
		' check boxes are set again for whichever piece is selected.
		List2_SelectedIndexChanged(List2, New System.EventArgs())
		
	End Sub
	
	Private Sub List2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List2.DoubleClick
		
		' A double-click below the pieces leaves none selected.
		If List2.SelectedIndex = System.Windows.Forms.ListBox.NoMatches Then Exit Sub
		List2.Items.RemoveAt(List2.SelectedIndex)
		
	End Sub
	
	Private Sub List2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List2.SelectedIndexChanged
		' Removing the selected piece leaves no selection.
		If List2.SelectedIndex = System.Windows.Forms.ListBox.NoMatches Then Exit Sub
		Dim pieceBits As bits
		pieceBits = hexToBin(VB6.GetItemData(List2, List2.SelectedIndex))
		' Low four bits give the brake/booster value, 0 to 15. E.g. bits 1,0,1,1 give 8 + 2 + 1 =
		' 11. It is set first, since each check box below stores the flags with it.
		txtboost.Text = CStr(8 * pieceBits.E + 4 * pieceBits.F + 2 * pieceBits.G + pieceBits.H)
		chkLift.CheckState = pieceBits.a
		chkInv.CheckState = pieceBits.b
		chkcolor1.CheckState = pieceBits.C
		chkcol2.CheckState = pieceBits.D
		
	End Sub
	
	Private Sub UpDown1_Change()
		
		If List2.SelectedIndex <> System.Windows.Forms.ListBox.NoMatches Then
			' Stores the same packed byte as the check-box handlers.
			VB6.SetItemData(List2, List2.SelectedIndex, CInt(chkLift.CheckState * 128 + chkInv.CheckState * 64 + chkcolor1.CheckState * 32 + chkcol2.CheckState * 16 + CDbl(txtboost.Text)))
		End If
		
	End Sub
End Class
