''' <summary>
''' Lets the user edit the workstation settings held in shared variables (screen rows, screen
''' columns, auto-start and no-relocate) and write them back. Load copies those variables into the
''' controls. Every change handler re-runs FieldsHaveChanged, so Apply is enabled exactly while some
''' control differs from the stored values. Apply runs both range checks and, only if both pass,
''' copies the controls back and closes with OK. Closing any other way asks for confirmation while
''' unsaved changes remain.
''' </summary>
Friend Class formWorkstationSettings
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Stays True until Load finishes; while True the range checks replace bad values silently
	''' instead of showing a message box.
	''' </summary>
	Private bLoadingData As Boolean = True
	''' <summary>
	''' No-relocate state as loaded, kept as a Boolean so FieldsHaveChanged need not re-parse
	''' sNoRelocate.
	''' </summary>
	Private bNoRelocate As Boolean = False
	''' <summary>
	''' Set by Apply and Cancel so that FormClosing skips its unsaved-changes prompt.
	''' </summary>
	Private OkayToExit As Boolean = False
    Private Const glMaximumRows As Long = 36
    Private Const glMaximumColumns As Long = 56
	
	Private Function FieldsHaveChanged() As Boolean
		
        ' Text is compared literally, so typing "036" over a stored "36" counts as a change.
        Return (CheckBoxAutoStartWorkstation.Checked <> bAutoStartWorkstation) Or _
               (txtColumns.Text <> sScreenColumns) Or _
               (txtRows.Text <> sScreenRows) Or _
               (CheckBoxNoRelocate.Checked <> bNoRelocate)
	End Function
	
	Private Sub formWorkstationSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		txtRows.Text = sScreenRows
		txtRows.SelectionStart = 0
		txtRows.SelectionLength = Len(txtRows.Text)
		
		txtColumns.Text = sScreenColumns
		txtColumns.SelectionStart = 0
		txtColumns.SelectionLength = Len(txtColumns.Text)
		
		CheckBoxAutoStartWorkstation.Checked = bAutoStartWorkstation
        ' Only "1" or "yes" in any letter case reads as checked; Apply later writes "Yes" or an
        ' empty string, both of which read back correctly here.
        CheckBoxNoRelocate.Checked = (sNoRelocate = "1") Or (StrComp(sNoRelocate, "yes", CompareMethod.Text) = 0)
		bNoRelocate = CheckBoxNoRelocate.Checked
		' The assignments above fire the change handlers and may enable Apply, so it is turned off
		' again once the stored values are loaded.
		cmdApply.Enabled = False
		bLoadingData = False
	End Sub
	
	Private Sub txtRows_Validating(ByVal Sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		' Accepts 0 or 5 to 36. For example, "3" fails because 3 < 5 and is not 0, "40" fails
		' because it exceeds 36, and "0" passes. Empty text fails IsNumeric but returns early
		' without touching Cancel.
		If Not IsNumeric(txtRows.Text) Or Val(txtRows.Text) > glMaximumRows Or (Val(txtRows.Text) < 5 And (Not Val(txtRows.Text) = 0)) Then
			If txtRows.Text = "" Then
				Exit Sub
			End If
			If Not bLoadingData Then
                MsgBox("Screen Rows value out of range or invalid.  Please enter zero or a number between 5 and " & glMaximumRows.ToString & ".", MsgBoxStyle.Exclamation, "Invalid entry")
            End If
			' An invalid entry is replaced with the default, selected for retyping, and the event is
			' cancelled.
			txtRows.Text = gsDefaultRows
			txtRows.SelectionStart = 0
			txtRows.SelectionLength = Len(txtRows.Text)
			txtRows.Focus()
			eventArgs.Cancel = True
		Else
			eventArgs.Cancel = False
		End If
	End Sub
	
	Private Sub txtRows_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRows.KeyPress
		' Only digits and backspace get through; any other key becomes a null character and is
		' dropped.
		If Not IsNumeric(eventArgs.KeyChar) And Not eventArgs.KeyChar = ControlChars.Back Then
			eventArgs.KeyChar = ControlChars.NullChar
		End If
	End Sub
	
	Private Sub txtRows_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRows.TextChanged
		' Every keystroke, and the default written back by validation, re-evaluates Apply.
		cmdApply.Enabled = FieldsHaveChanged
	End Sub
	
	Private Sub txtColumns_Validating(ByVal Sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        ' Same rule as rows, with range 0 or 7 to 56.
        If Not IsNumeric(txtColumns.Text) Or Val(txtColumns.Text) > glMaximumColumns Or (Val(txtColumns.Text) < 7 And (Not Val(txtColumns.Text) = 0)) Then
			If txtColumns.Text = "" Then
				Exit Sub
			End If
			If Not bLoadingData Then
                MsgBox("Screen Columns value out of range or invalid.  Please enter zero or a number between 7 and " & glMaximumColumns.ToString & ".", MsgBoxStyle.Exclamation, "Invalid entry")
            End If
			txtColumns.Text = gsDefaultColumns
			txtColumns.SelectionStart = 0
			txtColumns.SelectionLength = Len(txtColumns.Text)
			txtColumns.Focus()
			eventArgs.Cancel = True
		Else
			eventArgs.Cancel = False
		End If
	End Sub
	
	Private Sub txtColumns_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtColumns.KeyPress
		If Not IsNumeric(eventArgs.KeyChar) And Not eventArgs.KeyChar = ControlChars.Back Then
			eventArgs.KeyChar = ControlChars.NullChar
		End If
	End Sub
	
	Private Sub txtColumns_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtColumns.TextChanged
		cmdApply.Enabled = FieldsHaveChanged
	End Sub
	
	Private Sub CheckBoxAutoStartWorkstation_CheckChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBoxAutoStartWorkstation.CheckedChanged
		cmdApply.Enabled = FieldsHaveChanged
	End Sub
	
	Private Sub CheckBoxNoRelocate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBoxNoRelocate.CheckedChanged
		cmdApply.Enabled = FieldsHaveChanged
	End Sub
	
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ' One args object serves both checks. A non-empty field sets Cancel explicitly, but an
        ' empty field leaves Cancel as it was, so an empty value passes and is saved as empty.
        Dim newEventArgs As New System.ComponentModel.CancelEventArgs()
        txtRows_Validating(eventSender, newEventArgs)
        If newEventArgs.Cancel Then
            Exit Sub
        End If
        txtColumns_Validating(eventSender, newEventArgs)
        If newEventArgs.Cancel Then
            Exit Sub
        End If
		sScreenRows = txtRows.Text
		sScreenColumns = txtColumns.Text
		bAutoStartWorkstation = CheckBoxAutoStartWorkstation.Checked
        ' Stored as "Yes" or empty, a form that Load reads back as checked or unchecked.
        sNoRelocate = IIf(CheckBoxNoRelocate.Checked, "Yes", String.Empty)
		OkayToExit = True
		' OkayToExit is set first, so when the form closes because of this result FormClosing does
		' not prompt.
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		OkayToExit = True
		' Close raises FormClosing, which now skips the prompt and discards any edits.
		Me.Close()
	End Sub

    Private Sub formWorkstationSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If OkayToExit = False And cmdApply.Enabled = True Then
            ' Answering No cancels the close and leaves the edits in place.
            e.Cancel = MessageBox.Show("Your changes have not been saved.  Are you sure you want to exit?", "Confirm Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No
        End If
    End Sub
End Class
