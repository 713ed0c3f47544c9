' Lets the user move the focused spacing's window on the strip chart, show a calliper count at a
' clicked point, and change chart colours or the display filter. Shift with a click or drag moves
' the whole window and keeps its width. Ctrl with the left button moves only the start, and Ctrl
' with the right button moves only the end. Each edit converts the chart's time to a sample index,
' clamps it and can snap it to a nearby peak. It then writes the result to SpacingsArray, to the
' focused grid row, to StartTen/EndTen and to the matching chart section, then redraws the
' markers. The picture double-click recomputes the filtered and peaks-only traces, replots the
' chart, then restores the zoom.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class dxfrmRollingCount
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Strip Chart - Mouse Events for Adding Markers and Labels"

    ''' <summary>
    ''' Acts only if the focused grid row matches an entry in SpacingsArray and a chart section
    ''' whose text is that entry's UniqueID; otherwise the click does nothing. Here the modifier
    ''' keys are checked after both lookups, unlike in the move handler.
    ''' </summary>
    Private Sub cfxStripChart_MouseClick(sender As Object, e As DravoTec.WinForms.HitTestEventArgs) Handles cfxStripChart.MouseClick
        Dim dataRowCurrent As DataRow
        Dim intCurrentRecord As Integer
        Dim blnRowFound As Boolean

        With Me.GridViewSpacings
            ' TotalSpacings also bounds the search below, so it must not exceed the length of
            ' SpacingsArray.
            If Not .IsDataRow(.FocusedRowHandle) Or Me.TotalSpacings < 1 Then Return

            dataRowCurrent = .GetDataRow(.FocusedRowHandle)
            blnRowFound = False
            intCurrentRecord = 0
            ' A match needs start, end and UNIQUE ID all equal, so the grid row and the array
            ' entry must always change together. Each edit below writes both; if they differed,
            ' this lookup would fail and the click would be ignored without any message.
            For lngIndex As Integer = 0 To TotalSpacings - 1
                If dataRowCurrent("START TEN COLLAR SPACING") = Me.SpacingsArray(lngIndex).StartTenCollarSpacing And
                dataRowCurrent("END TEN COLLAR SPACING") = Me.SpacingsArray(lngIndex).EndTenCollarSpacing And
                dataRowCurrent("UNIQUE ID") = Me.SpacingsArray(lngIndex).UniqueID Then
                    intCurrentRecord = lngIndex
                    blnRowFound = True
                    Exit For
                End If
            Next
            If Not blnRowFound Then Exit Sub

        End With

        'look for label now on chart
        Dim intCurrentLabel As Integer
        Dim blnLabelFound As Boolean = False
        intCurrentLabel = 0
        With Me.cfxStripChart
            ' Sections are tied to spacings only by their Text holding the UniqueID.
            ' Convert.ToInt32 throws on text that is not an integer string, so every X-axis
            ' section must carry such an ID. Only the first matching section is used.
            For intLabel As Integer = 0 To .AxisX.Sections.Count - 1
                If Me.SpacingsArray(intCurrentRecord).UniqueID = Convert.ToInt32(.AxisX.Sections(intLabel).Text) Then 'found something
                    intCurrentLabel = intLabel
                    blnLabelFound = True
                    Exit For
                End If
            Next intLabel

            If Not blnLabelFound Then 'label not found, exit
                Exit Sub
            End If

        End With

        Dim sngCurrentTen As Double
        Dim intTenCollarEnd As Integer
        Dim intTenCollarStart As Integer
        ' The X axis is in seconds, so PixelToValue gives a time, which is multiplied by
        ' ShotSampleRate below to get a sample index. For example, 2.5 s at 1000 samples/s becomes
        ' sample 2500.
        sngCurrentTen = Me.cfxStripChart.AxisX.PixelToValue(e.X)
        ' Only hits on the axis area, grid, labels, strips, custom lines, scale text or title act;
        ' other parts of the chart fall through and do nothing. Unlike the move handler, the plain
        ' Axis hit type is not in this list.
        Select Case e.HitType
            Case DravoTec.WinForms.HitType.AxisGridBackground, _
                DravoTec.WinForms.HitType.AxisGridLine, _
                DravoTec.WinForms.HitType.AxisLabel, _
                DravoTec.WinForms.HitType.AxisPanel, _
                DravoTec.WinForms.HitType.AxisStrip, _
                DravoTec.WinForms.HitType.CustomGridLine, _
                DravoTec.WinForms.HitType.ScaleText, _
                DravoTec.WinForms.HitType.Title

                ' Together these three checks allow exactly one of Shift or Ctrl, with Alt up;
                ' every other combination is rejected.
                If My.Computer.Keyboard.AltKeyDown Then Exit Sub 'ignore
                If Not My.Computer.Keyboard.ShiftKeyDown And Not My.Computer.Keyboard.CtrlKeyDown Then Exit Sub 'ignore
                If My.Computer.Keyboard.ShiftKeyDown And My.Computer.Keyboard.CtrlKeyDown Then Exit Sub 'ignore

                If My.Computer.Keyboard.ShiftKeyDown Then
                    'move the whole marker and label

                    'get the start and end pixel positions based on the current ten collar spacing
                    intTenCollarStart = CInt(Math.Min(Math.Max(Me.SignalTrace.DataStart, sngCurrentTen * Me.ShotSampleRate), Me.SignalTrace.FluidKick)) 'convert time to data sample
                    ' The start is clamped to DataStart..FluidKick before snapping. A peak is
                    ' taken only if it lies within TenCollarSpacing/10 times the tolerance
                    ' editor's value. For example, width 400 and tolerance 1.5 give 60 samples, so
                    ' a peak 45 samples away is used, and one 70 away leaves the clamped position.
                    If Me.ceditSnapToPeaks.Checked Then
                        Dim sngNearestPeak As Integer
                        sngNearestPeak = FindNearestPeak(intTenCollarStart) 'find nearest peak to this point - this could be past the end of the signal
                        If Math.Abs(intTenCollarStart - sngNearestPeak) <= Me.TenCollarSpacing / 10 * Me.seditSnapToleranceCollars.EditValue Then
                            intTenCollarStart = sngNearestPeak
                        End If
                    End If
                    ' The end is placed TenCollarSpacing samples after the new start, so the
                    ' window keeps its width; for example, start 2503 with width 400 gives end
                    ' 2903. The end is not clamped here.
                    intTenCollarEnd = intTenCollarStart + TenCollarSpacing

                    'no need to check for end spacing

                    Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing = intTenCollarStart
                    ' Seconds are the sample index divided by ShotSampleRate and rounded to four
                    ' places, for example 2503 / 1000 = 2.503. The section bounds use these
                    ' seconds, while row matching and the flip-forward test use the integer
                    ' indices.
                    Me.SpacingsArray(intCurrentRecord).StartAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing / Me.ShotSampleRate, 4)
                    Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing = intTenCollarEnd
                    Me.SpacingsArray(intCurrentRecord).EndAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing / Me.ShotSampleRate, 4)

                    ' These columns are read-only so the user cannot type into them in the grid.
                    ' Writing to a read-only DataColumn of an existing row raises
                    ' ReadOnlyException, so the code unlocks them for the write and locks them
                    ' again straight after.
                    Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = False
                    Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = False
                    Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = False
                    Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = False
                    dataRowCurrent("START TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing
                    ' StartTen and EndTen mirror the focused window's bounds for the rest of the
                    ' form; the flip-forward test at the end of this handler reads EndTen.
                    Me.StartTen = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing
                    dataRowCurrent("START SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                    dataRowCurrent("END TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing
                    dataRowCurrent("END SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                    Me.EndTen = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing
                    Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = True
                    Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = True
                    Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = True
                    Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = True

                    'update markers and labels
                    With Me.cfxStripChart.AxisX.Sections(intCurrentLabel)
                        ' The section is moved to the new bounds in seconds, then
                        ' UpdateMarkersLabels redraws the marker lines and labels from the current
                        ' state.
                        .From = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                        .To = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                    End With
                    Me.UpdateMarkersLabels()

                ElseIf My.Computer.Keyboard.CtrlKeyDown Then
                    If e.Button = Windows.Forms.MouseButtons.Left And e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

                    ' Ctrl with any button other than left or right changes nothing, but the
                    ' section and flip-forward state below are still refreshed.
                    If e.Button = Windows.Forms.MouseButtons.Left Then 'move only start marker

                        intTenCollarStart = CInt(Math.Min(Math.Max(Me.SignalTrace.DataStart, sngCurrentTen * Me.ShotSampleRate), Me.SignalTrace.FluidKick)) 'convert time to data sample
                        If Me.ceditSnapToPeaks.Checked Then
                            'find the nearest "zero-crossing" peak to this ten collar spacing
                            Dim sngNearestPeak As Integer
                            sngNearestPeak = FindNearestPeak(intTenCollarStart) 'find nearest peak to this point - this could be past the end of the signal
                            If Math.Abs(intTenCollarStart - sngNearestPeak) <= Me.TenCollarSpacing / 10 * Me.seditSnapToleranceCollars.EditValue Then
                                intTenCollarStart = sngNearestPeak
                            End If
                        End If

                        Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing = intTenCollarStart
                        Me.SpacingsArray(intCurrentRecord).StartAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing / Me.ShotSampleRate, 4)
                        ' Moving one edge changes the window width, so TenCollarSpacing is
                        ' recomputed as the absolute distance between the edges. Later Shift moves
                        ' and snap tolerances use this new width. For example, end 2900 with a new
                        ' start of 2450 gives 450.
                        Me.TenCollarSpacing = Math.Abs(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing - Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing)

                        Me.StartTen = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing
                        'update the table too
                        Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = False
                        Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = False
                        dataRowCurrent("START TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing
                        dataRowCurrent("START SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                        Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = True
                        Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = True


                    Else
                        If e.Button = Windows.Forms.MouseButtons.Right Then 'move only end marker

                            ' The end is clamped to DataStart..TotalDataPoints-1 rather than
                            ' FluidKick, so the end edge alone can be placed past FluidKick, up to
                            ' the last sample.
                            intTenCollarEnd = CInt(Math.Min(Math.Max(Me.SignalTrace.DataStart, sngCurrentTen * Me.ShotSampleRate), Me.SignalTrace.TotalDataPoints - 1)) 'convert time to data sample
                            If Me.ceditSnapToPeaks.Checked Then
                                'find the nearest "zero-crossing" peak to this ten collar spacing
                                Dim sngNearestPeak As Integer
                                sngNearestPeak = FindNearestPeak(intTenCollarEnd) 'find nearest peak to this point - this could be past the end of the signal
                                If Math.Abs(intTenCollarEnd - sngNearestPeak) <= Me.TenCollarSpacing / 10 * Me.seditSnapToleranceCollars.EditValue Then
                                    intTenCollarEnd = sngNearestPeak
                                End If
                            End If

                            Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing = intTenCollarEnd
                            Me.SpacingsArray(intCurrentRecord).EndAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing / Me.ShotSampleRate, 4)
                            Me.TenCollarSpacing = Math.Abs(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing - Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing)

                            Me.EndTen = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing
                            'update the table too
                            Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = False
                            Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = False
                            dataRowCurrent("END TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing
                            dataRowCurrent("END SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                            Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = True
                            Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = True

                        End If
                    End If


                    'update markers and labels
                    With Me.cfxStripChart.AxisX.Sections(intCurrentLabel)
                        .From = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                        .To = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                    End With
                    Me.UpdateMarkersLabels()

                End If

                'check if we have reached the end of data
                If Me.EndTen + Me.TenCollarSpacing <= Me.SignalTrace.FluidKick Then
                    ' Flip forward stays enabled only while a further window of the current width
                    ' after EndTen would still end at or before FluidKick. For example, EndTen
                    ' 8000, width 400 and FluidKick 8300 give 8400, so it is disabled.
                    Me.bbiFlipForward.Enabled = True
                Else
                    Me.bbiFlipForward.Enabled = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same edits as the click handler on every pointer move, so the section follows a
    ''' drag. The modifier keys are checked first here, so ordinary moves return before any grid or
    ''' chart search.
    ''' </summary>
    Private Sub cfxStripChart_MouseMove(sender As Object, e As DravoTec.WinForms.HitTestEventArgs) Handles cfxStripChart.MouseMove
        'move markers & lines
        If My.Computer.Keyboard.AltKeyDown Then Exit Sub
        If Not My.Computer.Keyboard.ShiftKeyDown And Not My.Computer.Keyboard.CtrlKeyDown Then Exit Sub 'ignore
        If My.Computer.Keyboard.ShiftKeyDown And My.Computer.Keyboard.CtrlKeyDown Then Exit Sub 'ignore

        Dim dataRowCurrent As DataRow
        Dim intCurrentRecord As Integer
        Dim blnRowFound As Boolean

        With Me.GridViewSpacings
            ' The row and section matching follows the same rules as in the click handler.
            If Not .IsDataRow(.FocusedRowHandle) Or Me.TotalSpacings < 1 Then Return

            dataRowCurrent = .GetDataRow(.FocusedRowHandle)
            blnRowFound = False
            intCurrentRecord = 0
            For lngIndex As Integer = 0 To TotalSpacings - 1
                If dataRowCurrent("START TEN COLLAR SPACING") = Me.SpacingsArray(lngIndex).StartTenCollarSpacing And
                dataRowCurrent("END TEN COLLAR SPACING") = Me.SpacingsArray(lngIndex).EndTenCollarSpacing And
                dataRowCurrent("UNIQUE ID") = Me.SpacingsArray(lngIndex).UniqueID Then
                    intCurrentRecord = lngIndex
                    blnRowFound = True
                    Exit For
                End If
            Next
            If Not blnRowFound Then Exit Sub

        End With

        'look for label now on chart
        Dim intCurrentLabel As Integer
        Dim blnLabelFound As Boolean = False
        intCurrentLabel = 0
        With Me.cfxStripChart
            For intLabel As Integer = 0 To .AxisX.Sections.Count - 1
                If Me.SpacingsArray(intCurrentRecord).UniqueID = Convert.ToInt32(.AxisX.Sections(intLabel).Text) Then 'found something
                    intCurrentLabel = intLabel
                    blnLabelFound = True
                    Exit For
                End If
            Next intLabel

            If Not blnLabelFound Then 'label not found, exit
                Exit Sub
            End If

        End With


        Dim sngCurrentTen As Double
        Dim intTenCollarEnd As Integer
        Dim intTenCollarStart As Integer
        sngCurrentTen = Me.cfxStripChart.AxisX.PixelToValue(e.X)

        Select Case e.HitType
            ' This list also includes the plain Axis hit type, which the click handler leaves out.
            Case DravoTec.WinForms.HitType.Axis, _
                DravoTec.WinForms.HitType.AxisGridBackground, _
                DravoTec.WinForms.HitType.AxisGridLine, _
                DravoTec.WinForms.HitType.AxisLabel, _
                DravoTec.WinForms.HitType.AxisPanel, _
                DravoTec.WinForms.HitType.AxisStrip, _
                DravoTec.WinForms.HitType.CustomGridLine, _
                DravoTec.WinForms.HitType.ScaleText, _
                DravoTec.WinForms.HitType.Title

                If My.Computer.Keyboard.ShiftKeyDown Then
                    'move the whole markers and labels

                    'get the start and end pixel positions based on the current ten collar spacing
                    intTenCollarStart = CInt(Math.Min(Math.Max(Me.SignalTrace.DataStart, sngCurrentTen * Me.ShotSampleRate), Me.SignalTrace.FluidKick)) 'convert time to data sample
                    If Me.ceditSnapToPeaks.Checked Then
                        Dim sngNearestPeak As Integer
                        sngNearestPeak = FindNearestPeak(intTenCollarStart) 'find nearest peak to this point - this could be past the end of the signal
                        If Math.Abs(intTenCollarStart - sngNearestPeak) <= Me.TenCollarSpacing / 10 * Me.seditSnapToleranceCollars.EditValue Then
                            intTenCollarStart = sngNearestPeak
                        End If
                    End If
                    intTenCollarEnd = intTenCollarStart + TenCollarSpacing

                    'no need to check for end spacing

                    Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing = intTenCollarStart
                    Me.SpacingsArray(intCurrentRecord).StartAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing / Me.ShotSampleRate, 4)
                    Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing = intTenCollarEnd
                    Me.SpacingsArray(intCurrentRecord).EndAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing / Me.ShotSampleRate, 4)

                    ' Begin/EndDataUpdate wrap the four cell writes so the grid refreshes once
                    ' after them rather than after each one; each BeginDataUpdate needs its
                    ' EndDataUpdate. Only the Shift branch does this.
                    Me.GridViewSpacings.BeginDataUpdate()
                    Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = False
                    Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = False
                    Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = False
                    Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = False
                    dataRowCurrent("START TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing
                    dataRowCurrent("START SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                    Me.StartTen = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing
                    dataRowCurrent("END TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing
                    dataRowCurrent("END SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                    Me.EndTen = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing
                    Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = True
                    Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = True
                    Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = True
                    Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = True
                    Me.GridViewSpacings.EndDataUpdate()


                    'update markers and labels
                    With Me.cfxStripChart.AxisX.Sections(intCurrentLabel)
                        .From = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                        .To = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                    End With
                    Me.UpdateMarkersLabels()

                ElseIf My.Computer.Keyboard.CtrlKeyDown Then
                    If e.Button = Windows.Forms.MouseButtons.Left And e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

                    ' With Ctrl held but no button down, neither edge moves during the pointer
                    ' move, and only the section and flip-forward state are refreshed.
                    If e.Button = Windows.Forms.MouseButtons.Left Then 'move only start marker

                        intTenCollarStart = CInt(Math.Min(Math.Max(Me.SignalTrace.DataStart, sngCurrentTen * Me.ShotSampleRate), Me.SignalTrace.FluidKick)) 'convert time to data sample
                        If Me.ceditSnapToPeaks.Checked Then
                            'find the nearest "zero-crossing" peak to this ten collar spacing
                            Dim sngNearestPeak As Integer
                            sngNearestPeak = FindNearestPeak(intTenCollarStart) 'find nearest peak to this point - this could be past the end of the signal
                            If Math.Abs(intTenCollarStart - sngNearestPeak) <= Me.TenCollarSpacing / 10 * Me.seditSnapToleranceCollars.EditValue Then
                                intTenCollarStart = sngNearestPeak
                            End If
                        End If

                        Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing = intTenCollarStart
                        Me.SpacingsArray(intCurrentRecord).StartAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing / Me.ShotSampleRate, 4)
                        ' As in the click handler, the width is recomputed from both edges, so
                        ' dragging one edge continuously changes the width used by later Shift
                        ' moves.
                        Me.TenCollarSpacing = Math.Abs(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing - Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing)
                        Me.StartTen = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing

                        'update the table too
                        Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = False
                        Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = False
                        dataRowCurrent("START TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing
                        dataRowCurrent("START SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                        Me.SpacingsData.Columns("START TEN COLLAR SPACING").ReadOnly = True
                        Me.SpacingsData.Columns("START SPACING (seconds)").ReadOnly = True


                    Else
                        If e.Button = Windows.Forms.MouseButtons.Right Then 'move only end marker

                            intTenCollarEnd = CInt(Math.Min(Math.Max(Me.SignalTrace.DataStart, sngCurrentTen * Me.ShotSampleRate), Me.SignalTrace.TotalDataPoints - 1)) 'convert time to data sample
                            If Me.ceditSnapToPeaks.Checked Then
                                'find the nearest "zero-crossing" peak to this ten collar spacing
                                Dim sngNearestPeak As Integer
                                sngNearestPeak = FindNearestPeak(intTenCollarEnd) 'find nearest peak to this point - this could be past the end of the signal
                                If Math.Abs(intTenCollarEnd - sngNearestPeak) <= Me.TenCollarSpacing / 10 * Me.seditSnapToleranceCollars.EditValue Then
                                    intTenCollarEnd = sngNearestPeak
                                End If
                            End If

                            Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing = intTenCollarEnd
                            Me.SpacingsArray(intCurrentRecord).EndAtSeconds = Math.Round(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing / Me.ShotSampleRate, 4)
                            Me.TenCollarSpacing = Math.Abs(Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing - Me.SpacingsArray(intCurrentRecord).StartTenCollarSpacing)
                            Me.EndTen = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing

                            'update the table too
                            Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = False
                            Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = False
                            dataRowCurrent("END TEN COLLAR SPACING") = Me.SpacingsArray(intCurrentRecord).EndTenCollarSpacing
                            dataRowCurrent("END SPACING (seconds)") = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                            Me.SpacingsData.Columns("END TEN COLLAR SPACING").ReadOnly = True
                            Me.SpacingsData.Columns("END SPACING (seconds)").ReadOnly = True

                        End If
                    End If


                    'update markers and labels
                    With Me.cfxStripChart.AxisX.Sections(intCurrentLabel)
                        .From = Me.SpacingsArray(intCurrentRecord).StartAtSeconds
                        .To = Me.SpacingsArray(intCurrentRecord).EndAtSeconds
                    End With
                    Me.UpdateMarkersLabels()

                End If

                'check if we have reached the end of data
                If Me.EndTen + Me.TenCollarSpacing <= Me.SignalTrace.FluidKick Then
                    ' Flip forward is re-evaluated on every move, using the same rule as after a
                    ' click.
                    Me.bbiFlipForward.Enabled = True
                Else
                    Me.bbiFlipForward.Enabled = False
                End If

        End Select
    End Sub


    ''' <summary>
    ''' Shows the rolling calliper count at the double-clicked time and marks that point with a
    ''' temporary line. Modifier keys and the focused row are not checked.
    ''' </summary>
    Private Sub cfxStripChart_MouseDoubleClick(sender As Object, e As DravoTec.WinForms.HitTestEventArgs) Handles cfxStripChart.MouseDoubleClick
        Select Case e.HitType
            Case DravoTec.WinForms.HitType.AxisGridBackground, _
                DravoTec.WinForms.HitType.AxisGridLine, _
                DravoTec.WinForms.HitType.AxisLabel, _
                DravoTec.WinForms.HitType.AxisPanel, _
                DravoTec.WinForms.HitType.AxisStrip, _
                DravoTec.WinForms.HitType.CustomGridLine, _
                DravoTec.WinForms.HitType.ScaleText, _
                DravoTec.WinForms.HitType.Title

                'Do calliper count

                'Perform Calliper Calculations
                Dim sngCurrentTen As Double
                Dim intPosData As Integer
                sngCurrentTen = Me.cfxStripChart.AxisX.PixelToValue(e.X)
                ' Convert.ToInt32 rounds halves to the nearest even integer. Points outside
                ' DataStart..FluidKick, inclusive, are ignored.
                intPosData = Convert.ToInt32(sngCurrentTen * Me.ShotSampleRate)

                If intPosData < Me.SignalTrace.DataStart Or intPosData > Me.SignalTrace.FluidKick Then Exit Sub

                Dim counter As Double
                Dim strInfo As String
                ' The array is sized from TotalSpacings and filled in the grid's current row
                ' order. lngCounter advances only for data rows, so the filled entries stay
                ' contiguous from index zero.
                Dim sctrSpacings(Me.TotalSpacings - 1) As SpacingsArrayStructure 'array of spacings

                'store all limits in an array
                Dim lngCounter As Integer = 0
                With Me.GridViewSpacings
                    For rowCurrent As Integer = 0 To .DataRowCount - 1 'go through every row
                        If .IsDataRow(rowCurrent) Then
                            With sctrSpacings(lngCounter)
                                Dim dataRowCurrent As DataRow = Me.GridViewSpacings.GetDataRow(rowCurrent)
                                ' Values are copied from the grid row rather than from
                                ' SpacingsArray, so the count uses the values as displayed; the
                                ' mouse handlers write the same values to both.
                                .UniqueID = dataRowCurrent("UNIQUE ID")
                                .StartTenCollarSpacing = dataRowCurrent("START TEN COLLAR SPACING")
                                .EndTenCollarSpacing = dataRowCurrent("END TEN COLLAR SPACING")
                                .StartAtSeconds = dataRowCurrent("START SPACING (seconds)")
                                .EndAtSeconds = dataRowCurrent("END SPACING (seconds)")
                                lngCounter += 1
                            End With

                        End If
                    Next
                End With

                ' The count runs from DataStart up to the clicked sample over the copied spacings,
                ' and TotalSpacings tells the routine how many entries to read.
                counter = CalculateRollingCalliperCount(Me.SignalTrace.DataStart, intPosData, sctrSpacings, Me.TotalSpacings)
                ' The format "0.0###" prints one to four decimals, so 2.5 shows as 2.5 and
                ' 2.503125 as 2.5031. The count is shown with one decimal.
                strInfo = String.Format("Time = {0:0.0###} second(s).", sngCurrentTen) & vbCrLf & vbCrLf
                strInfo &= String.Format("Rolling Calliper Count = {0:0.0} collar(s) (calculated).", counter) & vbCrLf & vbCrLf

                'show the line for this area

                Dim NewGridLine As New DravoTec.WinForms.CustomGridLine()
                ' The Text "Current Point" is the key used to find and remove this line
                ' afterwards, so it must match the test in the removal loop.
                With NewGridLine
                    .Text = "Current Point"
                    .Value = sngCurrentTen 'vertical - time
                    .Width = 2
                    .Color = System.Drawing.Color.DarkGreen
                    .TextColor = Color.Chocolate
                End With
                Me.cfxStripChart.AxisX.CustomGridLines.Add(NewGridLine)

                ' The message box is modal, so the line stays drawn while the result is read and
                ' is removed only after the box closes.
                XtraMessageBox.Show(strInfo, "Perform Rolling Calliper Count - Current Point Info", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

                'remove any line
                For intLine As Integer = 0 To Me.cfxStripChart.AxisX.CustomGridLines.Count - 1
                    ' Only the first line with that text is removed, and the loop exits at once,
                    ' so removing by index inside the loop cannot skip or overrun entries.
                    If Me.cfxStripChart.AxisX.CustomGridLines(intLine).Text = "Current Point" Then
                        Me.cfxStripChart.AxisX.CustomGridLines.RemoveAt(intLine)
                        Exit For
                    End If
                Next

        End Select
    End Sub

#End Region

    ''' <summary>
    ''' The dialog result is kept before the dialog is closed and disposed. Sections are redrawn
    ''' only on OK, and focus then returns to this form.
    ''' </summary>
    Private Sub sbtnHighlightColours_Click(sender As Object, e As EventArgs) Handles sbtnHighlightColours.Click
        Dim dxfrmColours As New dxfrmHighlightColours
        Dim drColour As Windows.Forms.DialogResult
        drColour = dxfrmColours.ShowDialog(Me)
        dxfrmColours.Close()
        dxfrmColours.Dispose()
        If drColour = Windows.Forms.DialogResult.OK Then
            Me.UpdateChartSections()
        End If
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' The filter work runs on the UI thread, so DoEvents calls let the progress form repaint
    ''' between steps.
    ''' </summary>
    Private Sub pic_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles pic.MouseDoubleClick
        'Replot the strip chart

        Dim dblViewFrom As Double
        Dim dblViewTo As Double

        ' The current scroll view is saved before anything is replotted, so SetScrollView can
        ' restore the same time range once the new plot is drawn.
        Me.cfxStripChart.AxisX.GetScrollView(dblViewFrom, dblViewTo) 'keep a record of the current zoom area


        Dim dxfrmChooseFiter As New dxfrmChooseFilter
        Dim drFilter As DialogResult
        ' The dialog opens with the current filter ID selected; the form's ID is replaced only
        ' after OK.
        dxfrmChooseFiter.rgFilterChoice.EditValue = Me.strFIRFilterVectorID
        drFilter = dxfrmChooseFiter.ShowDialog(Me)
        If drFilter = Windows.Forms.DialogResult.OK Then
            'open the chosen filter id, replot the data and smoothed data
            Dim dxfrmProgress As New dxfrmProgress
            dxfrmProgress.lcProgressMessage.Text = "Changing collar display filter..."
            dxfrmProgress.lcSubMessage.Text = ""
            dxfrmProgress.pbcShowProgress.Visible = False
            ' The progress form is shown modeless with this form as owner, and the
            ' Refresh/DoEvents calls around Show let it paint before the long steps block the
            ' thread.
            Application.DoEvents()
            dxfrmProgress.Refresh()
            dxfrmProgress.Show(Me)
            dxfrmProgress.Refresh()
            Application.DoEvents()
            Me.strFIRFilterVectorID = dxfrmChooseFiter.rgFilterChoice.EditValue.ToString

            dxfrmProgress.lcProgressMessage.Text = String.Format("Preparing collar filtered values...")
            Application.DoEvents()
            ' The order matters. The band-pass filter writes CollarFilteredData from
            ' AutoAveragedData, the rolling average then works on CollarFilteredData, and the
            ' peaks-only data is built from that averaged result. Any other order would feed a
            ' step stale data.
            ApplyBandPassFilter(Me.SignalTrace.AutoAveragedData, Me.SignalTrace.CollarFilteredData,
                                        Int16.MaxValue, strFIRFilterVectorID)


            dxfrmProgress.lcProgressMessage.Text = String.Format("Rolling averages...")
            Application.DoEvents()
            'average every 'n' data points
            RollingAverage(Int16.MaxValue, Me.SignalTrace.CollarFilteredData, Me.SignalTrace.TotalDataPoints)

            dxfrmProgress.lcProgressMessage.Text = String.Format("Preparing peaks-only data...")
            Application.DoEvents()
            MakePeaksOnlyData(Me.SignalTrace.CollarFilteredData, Me.SignalTrace.PeaksOnlyData, Me.SignalTrace.TotalDataPoints)
            dxfrmProgress.lcProgressMessage.Text = String.Format("Re-plotting strip chart...")
            Application.DoEvents()


            ' Convert.ToDateTime throws if strShotDateTime cannot be parsed as a date. Markers and
            ' sections are redrawn, and the zoom restored, only when plotting succeeds; on
            ' failure, only the message is shown.
            If PlotRollingCalliperChart(Me.cfxStripChart, Me.SignalTrace, Me.strUWI, Convert.ToDateTime(Me.strShotDateTime), Me.strNotes,
                                               Me.ShotSampleRate) Then
                'shade in the cut-off points areas
                UpdateMarkersLabels()

                'shade in the regions
                UpdateChartSections()

                'set back the zoom region
                Me.cfxStripChart.AxisX.SetScrollView(dblViewFrom, dblViewTo)


            Else
                XtraMessageBox.Show("Unable to show shot signal!", "An error occurred!", Windows.Forms.MessageBoxButtons.OK,
                                Windows.Forms.MessageBoxIcon.Exclamation)
            End If
            ' The progress form exists only on the OK path, so it is closed and disposed there.
            dxfrmProgress.Close()
            dxfrmProgress.Dispose()

        End If

        ' The filter dialog is closed and disposed whichever button was pressed; GC.Collect then
        ' forces a collection after the recompute.
        dxfrmChooseFiter.Close()
        dxfrmChooseFiter.Dispose()
        GC.Collect()
        Application.DoEvents()


        Me.Activate()
        Me.BringToFront()

    End Sub


End Class
