' Edits the options of frmLorriVioW.ZalraLin1 in a tabbed dialog. Load copies each setting into a
' check box or text box, OK writes them all back and closes, and Cancel closes without writing
' anything. The CheckStateChanged handlers link related boxes: the two line-ending conversions
' exclude each other, including subfolders forces storing paths, and the password and span-size
' boxes show or enable their text fields. The tab strip shows one of Frame1(1) to Frame1(4) at a
' time.
Option Strict Off
Option Explicit On
Friend Class frmZipOptions
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Index of the Frame1 panel now visible. Load sets it to 1 and the tab strip click handler
	''' keeps it in step with the selected tab.
	''' </summary>
	Public pintCurFrame As Short
	
	
	Private Sub CheckCRLF2LF_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCRLF2LF.CheckStateChanged
		
		' Under Option Strict Off any state other than Unchecked counts as True.
		If CheckCRLF2LF.CheckState Then
			CheckLF2CRLF.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
	End Sub
	
	Private Sub CheckLF2CRLF_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLF2CRLF.CheckStateChanged
		
		If CheckLF2CRLF.CheckState Then
			CheckCRLF2LF.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
	End Sub
	
	Private Sub CheckMask_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMask.CheckStateChanged
		
		If CheckMask.CheckState Then
			Text1.PasswordChar = "*"
		Else
			' Chr(0) turns masking off, so the password shows as typed.
			Text1.PasswordChar = Chr(0)
		End If
		
	End Sub
	
	Private Sub CheckPassWord_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPassWord.CheckStateChanged
		
		If CheckPassWord.CheckState Then
			Text1.Visible = True
            Text1.Text = frmLorriVioW.ZalraLin1.Password
			' Stays in effect for the rest of the procedure. Load also reaches this code, before
			' the form is shown.
			On Error Resume Next
			Text1.Focus()
			CheckMask.Visible = True
		Else
			' Clearing the text means OK will store an empty password.
			Text1.Text = ""
			Text1.Visible = False
			CheckMask.Visible = False
		End If
		
	End Sub
	
	Private Sub CheckPath_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPath.CheckStateChanged
		
		' The reverse of the link in CheckSubFolders. Setting Checked there re-enters this handler
		' without looping, because it acts only on Unchecked.
		If CheckPath.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			CheckSubFolders.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
	End Sub
	
	Private Sub CheckSpanVolume_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSpanVolume.CheckStateChanged
		
		If CheckSpanVolume.CheckState Then
			Text2.Enabled = True
			On Error Resume Next
			Text2.Focus()
		Else
			' "Auto" is how a size of 0 is displayed, and OK writes 0 whenever the box is
			' unchecked.
			Text2.Text = "Auto"
			Text2.Enabled = False
		End If
		
	End Sub
	
	Private Sub CheckSubFolders_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSubFolders.CheckStateChanged
		
		If CheckSubFolders.CheckState Then
			CheckPath.CheckState = System.Windows.Forms.CheckState.Checked
		End If
		
	End Sub
	
	Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commCancel.Click
		Me.Close()
	End Sub
	
	Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commOK.Click
		
		With frmLorriVioW
			
			' Each CheckState converts implicitly to the component's value: Unchecked becomes
			' False and any other state becomes True.
			.ZalraLin1.IncludeDirectoryEntries = CheckSubFolders.CheckState
			.ZalraLin1.StorePaths = CheckPath.CheckState
			.ZalraLin1.IncludeHiddenFiles = CheckHidden.CheckState
			
			.ZalraLin1.ConvertLFtoCRLF = CheckLF2CRLF.CheckState
			.ZalraLin1.ConvertCRLFtoLF = CheckCRLF2LF.CheckState
			
			.ZalraLin1.Overwrite = CheckOverW.CheckState
			.ZalraLin1.ConvertSpacesToUnderscores = CheckSpace2Under.CheckState
			
			.ZalraLin1.MultiDiskCreate = CheckMultiple.CheckState
			.ZalraLin1.MultiDiskEraseDisks = CheckErase.CheckState
			If CheckSpanVolume.CheckState Then
				' Val reads the leading number and gives 0 for "Auto". For example, "1440" becomes
				' 1474560, and "1.44" gives 1474.56, which CInt rounds to 1475.
				.ZalraLin1.MultiDiskMaxVolumeSize = CInt(Val(Text2.Text) * 1024)
			Else
				.ZalraLin1.MultiDiskMaxVolumeSize = 0
			End If
			
			.ZalraLin1.UsePassword = CheckPassWord.CheckState
			.ZalraLin1.Password = Text1.Text
			
		End With
		
		Me.Close()
		
	End Sub
	
	
	Private Sub frmZipOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Hides all four panels so that only the first one is visible at the start.
		Frame1(1).Visible = False
		Frame1(2).Visible = False
		Frame1(3).Visible = False
		Frame1(4).Visible = False
		Text2.Enabled = False
		
		pintCurFrame = 1
		Frame1(pintCurFrame).Visible = True
		
		With frmLorriVioW
			
			' Setting a box here fires its handler, so the links between boxes also apply while
			' the form loads.
			If .ZalraLin1.IncludeDirectoryEntries Then CheckSubFolders.CheckState = System.Windows.Forms.CheckState.Checked
			If .ZalraLin1.StorePaths Then CheckPath.CheckState = System.Windows.Forms.CheckState.Checked
			If .ZalraLin1.IncludeHiddenFiles Then CheckHidden.CheckState = System.Windows.Forms.CheckState.Checked
			
			If .ZalraLin1.ConvertLFtoCRLF Then CheckLF2CRLF.CheckState = System.Windows.Forms.CheckState.Checked
			If .ZalraLin1.ConvertCRLFtoLF Then CheckCRLF2LF.CheckState = System.Windows.Forms.CheckState.Checked
			
			If .ZalraLin1.Overwrite Then CheckOverW.CheckState = System.Windows.Forms.CheckState.Checked
			If .ZalraLin1.ConvertSpacesToUnderscores Then CheckSpace2Under.CheckState = System.Windows.Forms.CheckState.Checked
			
			If .ZalraLin1.MultiDiskCreate Then CheckMultiple.CheckState = System.Windows.Forms.CheckState.Checked
			If .ZalraLin1.MultiDiskEraseDisks Then CheckErase.CheckState = System.Windows.Forms.CheckState.Checked
			
			If .ZalraLin1.MultiDiskMaxVolumeSize = 0 Then
				Text2.Text = "Auto"
			Else
				Text2.Enabled = True
                ' Reverses the scaling done in OK, for example 1474560 / 1024 = 1440. This also
                ' fires Text2_TextChanged.
                Text2.Text = .ZalraLin1.MultiDiskMaxVolumeSize / 1024
				' Checking the box runs its handler, which enables Text2 and tries to focus it.
				CheckSpanVolume.CheckState = System.Windows.Forms.CheckState.Checked
			End If
			
			If .ZalraLin1.UsePassword Then CheckPassWord.CheckState = System.Windows.Forms.CheckState.Checked
			' The handler fires only when the state changes, so it is called directly to hide the
			' password fields when the box stays unchecked.
			CheckPassWord_CheckStateChanged(CheckPassWord, New System.EventArgs())
			
		End With
		
	End Sub
	
	Private Sub Tabstrip1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabStrip1.ClickEvent
		
		' A tab's Index is used directly as the Frame1 index. When the same tab is clicked again,
		' nothing changes.
		If TabStrip1.SelectedItem.Index <> pintCurFrame Then
			
			Frame1(TabStrip1.SelectedItem.Index).Visible = True
			Frame1(pintCurFrame).Visible = False
			
			pintCurFrame = TabStrip1.SelectedItem.Index
			
		End If
		
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		
		With Text1
			
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
			
		End With
		
	End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		
		' This does not reject bad input. It only selects the whole text, such as "Auto", so the
		' next keystroke replaces it.
		If Not IsNumeric(Text2.Text) Then
			Text2_Enter(Text2, New System.EventArgs())
		End If
		
	End Sub
	
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		
		With Text2
			
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
			
		End With
		
	End Sub
End Class
