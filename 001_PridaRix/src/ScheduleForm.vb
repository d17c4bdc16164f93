' Lets the user edit a weekly schedule on a 7-column by 96-row grid, one column per day from
' Monday to Sunday and one row per quarter hour. Load copies the shared AppUtilities.ScheduleText
' string into the shared SlotBits array, with each 'T' character setting a bit. Mouse actions on
' the grid and clicks on the day, hour and set-all controls flip bits and then repaint. SaveThemUp
' writes the bits back as a T/F string of the same length, called from OK, from Apply, or from the
' closing prompt. ApplyButton.Enabled marks edits that have not been saved, and blOK skips the
' closing prompt when the form is closed by OK or Cancel.
Imports System.Math, System.Convert, System.Text, System.IO
Imports System.Globalization

Partial Public NotInheritable Class ScheduleForm
#Region "class declarations"
    Private blOK As Boolean = False
    ''' <summary>
    ''' Slot index is quarterRow + day * 96, so Monday 00:00 is 0 and Sunday 23:45 is 671. The array
    ''' is Shared, so it keeps its values between form instances until the next Load overwrites
    ''' them.
    ''' </summary>
    Friend Shared SlotBits As New System.Collections.BitArray(672)  ' 7 * 24 * 4  (Days X Hours X QuarterHours)
    ''' <summary>
    ''' Cell under the mouse, outlined in red by Paint; a zero-size rectangle hides the outline.
    ''' </summary>
    Private RectSel As Rectangle = New Rectangle(0, 0, 0, 0)
    ''' <summary>
    ''' Pixel size of one grid cell; the grid is 7 * 52 = 364 wide and 96 * 5 = 480 high.
    ''' </summary>
    Private ColWid As Integer = 52
    Private RowHt As Integer = 5
    ''' <summary>
    ''' Serializes the mouse handler so the read and write of a slot group is not interleaved with
    ''' another call.
    ''' </summary>
    Private syncObj As New Object
    Private pFont8 As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private pFont8B As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
#End Region

#Region "form specific routines"
    Private Sub ScheduleForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The caption depends on FromWhere, but the grid works the same either way.
            If AppUtilities.FromWhere = "DAYS" Then
                Me.Text = "Clear selected days:"
            Else
                Me.Text = "Select Monthly Activity Times:"
            End If
            Dim iPos As Integer
            ' ScheduleText must hold at least 672 characters; a shorter string throws inside the
            ' loop, so the error is logged and the remaining bits keep their earlier values.
            For iPos = 0 To 671
                If AppUtilities.ScheduleText(iPos) = "T"c Then
                    SlotBits(iPos) = True
                Else
                    SlotBits(iPos) = False
                End If
            Next

            If AppUtilities.IsExtendedDialingEnabled OrElse AppUtilities.HasImportData OrElse AppUtilities.IsPrefixedNumberMode OrElse AppUtilities.UseSevenDigitFormat Then
                TopInfoTextBox.Text = "Click on the time of day to toggle times of that time to be selected."
            Else
                TopInfoTextBox.Text = "Click on a month/time to toggle month/time be selected."
            End If
            ' Both buttons start disabled and are enabled only by an edit, so together they act as
            ' the unsaved-changes flag read by FormClosing.
            ApplyButton.Enabled = False
            CancelButton.Enabled = False
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " error: " & ex.Message, True, False)
        End Try
    End Sub
    Private Sub ScheduleForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        OkButton.Focus()
    End Sub
    ''' <summary>
    ''' One handler for down, move and up. It finds the cell, updates slots only while a mouse
    ''' button is held, and always moves the highlight and status text.
    ''' </summary>
    Private Sub GridPicture_MouseAction(sender As Object, e As MouseEventArgs) Handles GridPicture.MouseDown, GridPicture.MouseMove, GridPicture.MouseUp

        Dim xD As Integer
        Dim yH As Integer

        Dim i As Integer
        Dim blVal As Boolean

        SyncLock syncObj
            Try
                ' Dividing by the cell size and truncating gives the column and quarter row; for
                ' example X=110, Y=37 gives xD=2 (Wednesday) and yH=7.
                Dim x As Decimal = e.Location.X / ColWid
                Dim y As Decimal = e.Location.Y / RowHt
                xD = Convert.ToInt32(Truncate(x))
                yH = Convert.ToInt32(Truncate(y))
                If xD >= 0 Then
                    ' Points beyond the seventh column or the 96th row are ignored; Exit Sub
                    ' inside SyncLock still releases the lock.
                    If xD > 6 Then Exit Sub
                    If yH < 0 Then Exit Sub
                    If yH > 95 Then Exit Sub
                    Dim x0 As Integer = ColWid * xD
                    Dim y0 As Integer = RowHt * yH
                    RectSel = New Rectangle(x0, y0, ColWid, RowHt)
                    ' With Shift held, only the single quarter-hour slot is changed: the left
                    ' button sets it and the right button clears it.
                    If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
                        If e.Button = MouseButtons.Left Then
                            ' blVal is True only when the slot actually changes state, so Apply is
                            ' not enabled by clicks that change nothing.
                            blVal = Not SlotBits(yH + (xD * 24 * 4))
                            SlotBits(yH + (xD * 24 * 4)) = True
                        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                            blVal = SlotBits(yH + (xD * 24 * 4))
                            SlotBits(yH + (xD * 24 * 4)) = False
                        End If
                    Else
                        ' unselected/selected the hour area
                        i = Convert.ToInt32(Truncate(y / 4) * 4)
                        If e.Button = MouseButtons.Left Then
                            ' blVal is True if any of the four quarters was off before the hour is
                            ' filled, meaning the fill changes something.
                            blVal = Not SlotBits(i + (xD * 24 * 4)) OrElse Not SlotBits(i + (xD * 24 * 4) + 1) OrElse Not SlotBits(i + (xD * 24 * 4) + 2) _
                                OrElse Not SlotBits(i + (xD * 24 * 4) + 3)
                            SlotBits(i + (xD * 24 * 4)) = True
                            SlotBits(i + (xD * 24 * 4) + 1) = True
                            SlotBits(i + (xD * 24 * 4) + 2) = True
                            SlotBits(i + (xD * 24 * 4) + 3) = True
                        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                            blVal = SlotBits(i + (xD * 24 * 4)) OrElse SlotBits(i + (xD * 24 * 4) + 1) OrElse SlotBits(i + (xD * 24 * 4) + 2) _
                                OrElse SlotBits(i + (xD * 24 * 4) + 3)
                            SlotBits(i + (xD * 24 * 4)) = False
                            SlotBits(i + (xD * 24 * 4) + 1) = False
                            SlotBits(i + (xD * 24 * 4) + 2) = False
                            SlotBits(i + (xD * 24 * 4) + 3) = False
                        End If
                    End If
                    ' With no button pressed (a plain move), blVal stays False and only the
                    ' highlight changes.
                    If blVal = True Then
                        ApplyButton.Enabled = True
                        CancelButton.Enabled = True
                    End If
                    ShowThisClicked(xD, yH)
                End If
            Catch
            End Try
        End SyncLock
    End Sub
    ''' <summary>
    ''' Bolds the day and hour labels for the cell and writes a 12-hour time into the status box;
    ''' yH=7 on column 2 gives "Wednesday 1:45 AM".
    ''' </summary>
    Private Sub ShowThisClicked(xD As Integer, yH As Integer)
        ' Static keeps the previous status text across calls, so the form can tell whether the
        ' pointer has moved to a new cell.
        Static lblRef As String = ""

        Dim sCategory = String.Empty
        Dim sAMPM = String.Empty
        Dim sHour = 0
        Dim sMinutes = 0
        ' All labels go back to regular first, so at most one day label and one hour label are
        ' bold.
        Call ClearLabelFonts()
        Select Case xD
            Case 0
                sCategory = "Monday"
                Me.DayHeaderLabel1.Font = pFont8B
            Case 1
                sCategory = "Tuesday"
                Me.DayHeaderLabel2.Font = pFont8B
            Case 2
                sCategory = "Wednesday"
                Me.DayHeaderLabel3.Font = pFont8B
            Case 3
                sCategory = "Thursday"
                Me.DayHeaderLabel4.Font = pFont8B
            Case 4
                sCategory = "Friday"
                Me.DayHeaderLabel5.Font = pFont8B
            Case 5
                sCategory = "Saturday"
                Me.DayHeaderLabel6.Font = pFont8B
            Case 6
                sCategory = "Sunday"
                Me.DayHeaderLabel7.Font = pFont8B
        End Select
        sHour = yH \ 4
        Select Case sHour
            Case 0
                Me.HourLabel0.Font = pFont8B
            Case 1
                Me.HourLabel1.Font = pFont8B
            Case 2
                Me.HourLabel2.Font = pFont8B
            Case 3
                Me.HourLabel3.Font = pFont8B
            Case 4
                Me.HourLabel4.Font = pFont8B
            Case 5
                Me.HourLabel5.Font = pFont8B
            Case 6
                Me.HourLabel6.Font = pFont8B
            Case 7
                Me.HourLabel7.Font = pFont8B
            Case 8
                Me.HourLabel8.Font = pFont8B
            Case 9
                Me.HourLabel9.Font = pFont8B
            Case 10
                Me.HourLabel10.Font = pFont8B
            Case 11
                Me.HourLabel11.Font = pFont8B
            Case 12
                Me.HourLabel12.Font = pFont8B
            Case 13
                Me.HourLabel13.Font = pFont8B
            Case 14
                Me.HourLabel14.Font = pFont8B
            Case 15
                Me.HourLabel15.Font = pFont8B
            Case 16
                Me.HourLabel16.Font = pFont8B
            Case 17
                Me.HourLabel17.Font = pFont8B
            Case 18
                Me.HourLabel18.Font = pFont8B
            Case 19
                Me.HourLabel19.Font = pFont8B
            Case 20
                Me.HourLabel20.Font = pFont8B
            Case 21
                Me.HourLabel21.Font = pFont8B
            Case 22
                Me.HourLabel22.Font = pFont8B
            Case 23
                Me.HourLabel23.Font = pFont8B
        End Select
        ' The remainder of yH divided by 4 selects the quarter; yH=52 gives hour 13, minutes 0,
        ' and the conversion below shows "1:00 PM".
        sMinutes = (yH - (sHour * 4)) * 15
        If sHour < 12 Then
            sAMPM = " AM"
        Else
            sAMPM = " PM"
        End If
        ' Hour 0 displays as 12 AM and hours 13 to 23 display as 1 to 11 PM; hour 12 stays 12 PM.
        If sHour = 0 Then sHour = 12
        If sHour > 12 Then sHour = sHour - 12
        StatusTextBox.Text = sCategory + " " + CStr(sHour) + ":" + sMinutes.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + sAMPM
        ' When the cell is unchanged only the grid is repainted; on a new cell the whole form is
        ' refreshed so the label font changes appear.
        If StatusTextBox.Text = lblRef Then
            Me.GridPicture.Refresh()
        Else
            lblRef = StatusTextBox.Text
            Me.Refresh()
        End If
    End Sub
    Private Sub ClearLabelFonts()
        DayHeaderLabel1.Font = pFont8
        DayHeaderLabel2.Font = pFont8
        DayHeaderLabel3.Font = pFont8
        DayHeaderLabel4.Font = pFont8
        DayHeaderLabel5.Font = pFont8
        DayHeaderLabel6.Font = pFont8
        DayHeaderLabel7.Font = pFont8
        HourLabel0.Font = pFont8
        HourLabel1.Font = pFont8
        HourLabel2.Font = pFont8
        HourLabel3.Font = pFont8
        HourLabel4.Font = pFont8
        HourLabel5.Font = pFont8
        HourLabel6.Font = pFont8
        HourLabel7.Font = pFont8
        HourLabel8.Font = pFont8
        HourLabel9.Font = pFont8
        HourLabel10.Font = pFont8
        HourLabel11.Font = pFont8
        HourLabel12.Font = pFont8
        HourLabel13.Font = pFont8
        HourLabel14.Font = pFont8
        HourLabel15.Font = pFont8
        HourLabel16.Font = pFont8
        HourLabel17.Font = pFont8
        HourLabel18.Font = pFont8
        HourLabel19.Font = pFont8
        HourLabel20.Font = pFont8
        HourLabel21.Font = pFont8
        HourLabel22.Font = pFont8
        HourLabel23.Font = pFont8
    End Sub
    ''' <summary>
    ''' Leaving the grid clears the red outline, the status text and the bold labels.
    ''' </summary>
    Private Sub GridPicture_MouseLeave(sender As Object, e As EventArgs) Handles GridPicture.MouseLeave
        RectSel = New Rectangle(0, 0, 0, 0)
        StatusTextBox.Text = String.Empty
        Call ClearLabelFonts()
        Me.GridPicture.Refresh()
    End Sub
    ''' <summary>
    ''' Painting runs in three passes whose order matters: wheat bands on odd rows, lime fill for
    ''' set slots, then black hour boxes. The red outline is drawn last so it stays on top.
    ''' </summary>
    Private Sub GridPicture_Paint(sender As Object, e As PaintEventArgs) Handles GridPicture.Paint
        Dim iRow As Integer
        Dim iCol As Integer
        Dim rect As Rectangle
        Try
            For iRow = 1 To 95 Step 2
                For iCol = 0 To 6
                    rect = New Rectangle(iCol * ColWid, iRow * RowHt, ColWid, RowHt)
                    e.Graphics.DrawRectangle(Pens.Wheat, rect)
                Next
            Next
            For iRow = 0 To 95
                For iCol = 0 To 6
                    If SlotBits(iRow + (iCol * 24 * 4)) Then
                        ' The fill is inset by one pixel on each side so the cell borders remain
                        ' visible.
                        Dim rectFill As New RectangleF(iCol * ColWid + 1, iRow * RowHt + 1, ColWid - 2, RowHt - 2)
                        e.Graphics.FillRectangle(Brushes.Lime, rectFill)
                    End If
                Next
            Next
            ' Each black box spans four rows, marking one hour per day.
            For iRow = 0 To 95 Step 4
                For iCol = 0 To 6
                    rect = New Rectangle(iCol * ColWid, iRow * RowHt, ColWid, RowHt * 4)
                    e.Graphics.DrawRectangle(Pens.Black, rect)
                Next
            Next
            e.Graphics.DrawRectangle(Pens.Red, RectSel)
        Catch ex As Exception
            AppUtilities.WriteLog(ex.TargetSite.Name & " - " & ex.Message, True, CBool("False"))
            DialogResult = DialogResult.None
        End Try
    End Sub
    ''' <summary>
    ''' The label's Tag holds the day index (0 to 6). The left button sets all 96 slots of that day;
    ''' any other button clears them.
    ''' </summary>
    Private Sub DayPressed(sender As Object, e As MouseEventArgs) Handles DayHeaderLabel1.Click, DayHeaderLabel2.Click, DayHeaderLabel3.Click, DayHeaderLabel4.Click, DayHeaderLabel5.Click, DayHeaderLabel6.Click, DayHeaderLabel7.Click
        Dim iDay As Integer = CInt(Val(sender.Tag))
        Dim blVal As Boolean = e.Button = MouseButtons.Left
        Dim iPos As Integer
        For iPos = 0 To 95
            SlotBits(iPos + (iDay * 24 * 4)) = blVal
        Next
        ' Apply is enabled even when the day already held the requested value, unlike the grid
        ' handler.
        Me.ApplyButton.Enabled = True
        Me.CancelButton.Enabled = True
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' The label's Tag holds the hour (0 to 23). Its four quarters are set or cleared on every day;
    ''' hour 13 covers slots 52 to 55 on Monday through 628 to 631 on Sunday.
    ''' </summary>
    Private Sub HourPressed(sender As Object, e As MouseEventArgs) Handles HourLabel0.Click, HourLabel1.Click, HourLabel2.Click, HourLabel3.Click, HourLabel4.Click, HourLabel5.Click, HourLabel6.Click, HourLabel7.Click, HourLabel8.Click, HourLabel9.Click, HourLabel10.Click, HourLabel11.Click, HourLabel12.Click, HourLabel13.Click, HourLabel14.Click, HourLabel15.Click, HourLabel16.Click, HourLabel17.Click, HourLabel18.Click, HourLabel19.Click, HourLabel20.Click, HourLabel21.Click, HourLabel22.Click, HourLabel23.Click
        Dim iHour As Integer = CInt(Val(sender.Tag))
        Dim blVal As Boolean = e.Button = MouseButtons.Left
        Dim iPos As Integer
        Dim iIndex As Integer

        For iPos = 0 To 6
            For iIndex = 0 To 3
                SlotBits(iHour * 4 + iIndex + iPos * 24 * 4) = blVal
            Next
        Next
        Me.ApplyButton.Enabled = True
        Me.CancelButton.Enabled = True
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' The control tagged "lblAll" sets every slot and the other control clears them all. blVal
    ''' records whether any slot changed, so Apply is enabled and the form repainted only then.
    ''' </summary>
    Private Sub SetAll_Click(sender As Object, e As EventArgs) Handles FirstToggleButton.Click, SelectAllButton.Click
        Dim blVal As Boolean = False
        If sender.Tag = "lblAll" Then
            For iPos = 0 To 671
                If SlotBits(iPos) = False Then
                    blVal = True
                End If
                SlotBits(iPos) = True
            Next
        Else
            For iPos = 0 To 671
                If SlotBits(iPos) = True Then blVal = True
                SlotBits(iPos) = False
            Next
        End If
        If blVal = True Then
            Me.ApplyButton.Enabled = True
            Me.CancelButton.Enabled = True
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Closes without saving. The edited SlotBits stay in memory, but the next Load reloads them
    ''' from ScheduleText.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        blOK = True
        Close()
    End Sub
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' blOK is set before Close so FormClosing does not ask again about changes that are
        ' already being saved.
        blOK = True
        Call SaveThemUp()
        Close()
    End Sub
    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click
        Call SaveThemUp()
        ' Disabling Apply marks the schedule as saved, so a later close does not prompt.
        ApplyButton.Enabled = False
        CancelButton.Enabled = False
        OkButton.Focus()
    End Sub
    Private Sub ScheduleForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' The prompt appears only when the form is closed by other means than OK or Cancel,
            ' such as the title bar, and only if Apply shows unsaved edits.
            If Not blOK Then
                If Me.ApplyButton.Enabled = True Then
                    If MsgBox("Save the changes to the schedule?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Schedule") = vbYes Then Call SaveThemUp()
                End If
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix + ex.TargetSite.Name & " error: " & ex.Message, True, False)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds ScheduleText as one 'T' or 'F' per slot, in the same index order that Load reads.
    ''' </summary>
    Private Sub SaveThemUp()
        AppUtilities.ScheduleText = String.Empty
        Dim iPos As Integer
        For iPos = 0 To SlotBits.Length - 1
            If SlotBits(iPos) Then
                AppUtilities.ScheduleText = AppUtilities.ScheduleText & "T"
            Else
                AppUtilities.ScheduleText = AppUtilities.ScheduleText & "F"
            End If
        Next
    End Sub
    Private Sub ScheduleForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        ' Cancelling the event stops the default help behaviour; help is shown only when
        ' DownloadUpdateIfConfirmed returns True.
        e.Cancel = True
        Try
            If AppUtilities.DownloadUpdateIfConfirmed() Then
                ContextHelp.HelpNamespace = AppUtilities.LocalFilePath
                Help.ShowHelp(Me, ContextHelp.HelpNamespace)
            End If
        Catch exh As Exception
            ' If help fails, the error is logged and version information is shown.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix + exh.TargetSite.Name + " error: " + exh.Message, True, False)
            AppUtilities.ShowVersionInfo()
        End Try

    End Sub
#End Region

End Class
