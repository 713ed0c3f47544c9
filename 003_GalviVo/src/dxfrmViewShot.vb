' Shows one acoustic shot on two charts, a full-length overview and a scrollable strip chart, and
' lets the user place data-start, fluid-kick and ten-collar markers from which return time and
' collar counts are derived. The constructor turns flat calliper point pairs into SpacingsArray,
' and DisplayShotSignal must then run to fill SignalTrace and plot both charts. Markers live in
' SignalTrace as sample indexes and are set by clicks, detection dialogs and modifier keys.
' UpdateMarkersLabels turns them into seconds by dividing by ShotSampleRate and redraws the grid
' lines, shaded sections and labels. Printing copies the strip chart and pages through the copy in
' strips of fixed length.
Option Explicit On
Imports System.ComponentModel
Imports System.IO

Imports System.Math
Imports DravoTec.WinForms
Imports DravoTec.WinForms.Adornments
Imports DevExpress.XtraReports.UI

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Public Class dxfrmViewShot

    ''' <summary>
    ''' Header text kept for later use. PrintPage draws strUWI, strShotDateTime and strPressure on
    ''' each page. The filter re-plot in cfxFull_MouseDoubleClick passes strWellName, strUWI and
    ''' strNotes to the plot routines and converts strShotDateTime with Convert.ToDateTime, so that
    ''' value must parse as a date by then.
    ''' </summary>
    Friend strWellName As String
    Friend strUWI As String
    Friend strShotDateTime As String
    Friend strPressure As String
    Friend strNotes As String
    ''' <summary>
    ''' Shared state for the whole form: the signal arrays plus the DataStart, FluidKick,
    ''' StartTenCollarSpacing and EndTenCollarSpacing marker positions, all as sample indexes.
    ''' GetAcousticSignal fills it in DisplayShotSignal. The mouse handlers and detection buttons
    ''' then rewrite the markers, and UpdateMarkersLabels writes ReturnTime and FixedCalliperCount
    ''' back into it.
    ''' </summary>
    Friend SignalTrace As New modViewSignals.structAcousticSignal

    ''' <summary>
    ''' Samples per second for this shot. A marker time is its index divided by ShotSampleRate, and
    ''' a clicked time becomes an index by multiplying by it, so at 2000 samples/s sample 3000 shows
    ''' as 1.5 s.
    ''' </summary>
    Friend ShotSampleRate As Single
    ''' <summary>
    ''' Holds one entry per start/end pair passed to the constructor. Together with TotalSpacings it
    ''' is handed to CalculateRollingCalliperCount on a strip-chart double-click, and it stays
    ''' unallocated when no complete pair was given.
    ''' </summary>
    Private SpacingsArray() As modRollingCalliperCount.SpacingsArrayStructure
    Private SpacingsData As DataTable
    ''' <summary>
    ''' Number of complete pairs in SpacingsArray; zero when the constructor got Nothing or fewer
    ''' than two points.
    ''' </summary>
    Private TotalSpacings As Integer = 0
    ''' <summary>
    ''' Width in samples of the ten-collar span. It is captured when Untethered mode is entered and
    ''' added to the new start each time the span is moved in that mode.
    ''' </summary>
    Private TenCollarSpacing As Integer = 0
    ''' <summary>
    ''' Identifier of the band-pass filter used for the collar-filtered trace. It preselects the
    ''' choice in the filter dialog and is replaced when the user accepts a different one.
    ''' </summary>
    Private strFIRFilterVectorID As String = "BP201PTS 13-21"

    ''' <summary>
    ''' CalliperPoints is read as consecutive start/end sample pairs. SamplingRate is stored first
    ''' because the pair times below are computed from it.
    ''' </summary>
    Public Sub New(ByVal CalliperPoints() As Integer, ByVal SamplingRate As Single)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ShotSampleRate = SamplingRate

        If CalliperPoints Is Nothing Then
            TotalSpacings = 0
        Else
            ' Integer division drops an odd trailing point: five points give two spacings, and the
            ' fifth value is ignored.
            TotalSpacings = CalliperPoints.Length \ 2
            If TotalSpacings > 0 Then
                ' The array indexes run from 0 to TotalSpacings - 1, while the UniqueID assigned
                ' below starts at 1.
                ReDim SpacingsArray(TotalSpacings - 1)

                For i As Integer = 0 To TotalSpacings - 1
                    With SpacingsArray(i)
                        .UniqueID = i + 1
                        .StartTenCollarSpacing = CalliperPoints(i * 2)
                        .EndTenCollarSpacing = CalliperPoints((i * 2) + 1)
                        ' Integer divided by Single gives a Single, which is widened to Double and
                        ' rounded to four decimals. For the pair 1000, 3000 at 2000 samples/s the
                        ' entry gets 0.5 s and 1.5 s.
                        .StartAtSeconds = Math.Round(CType(.StartTenCollarSpacing / ShotSampleRate, Double), 4)
                        .EndAtSeconds = Math.Round(CType(.EndTenCollarSpacing / ShotSampleRate, Double), 4)
                    End With
                Next i
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds the signal traces and plots both charts. If GetAcousticSignal fails, the method
    ''' shows its error message and returns.
    ''' </summary>
    Friend Sub DisplayShotSignal(DataSamples() As Integer, pf As dxfrmProgress, ShotHeader As modAcousticShot.ShotHeader_Type)

        ' The caller must already have shown pf. Its message is updated, and DoEvents lets it
        ' repaint between the long steps.
        Dim strErrMsg As String = ""
        pf.lcProgressMessage.Text = String.Format("Preparing data...")
        pf.Refresh()
        Application.DoEvents()
        ' GetAcousticSignal fills SignalTrace from the raw samples and sets strErrMsg when it
        ' fails. On False nothing is plotted and the charts are left as they were.
        If Not GetAcousticSignal(DataSamples, ShotSampleRate, SignalTrace, strErrMsg, pf) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to show shot signal!" & vbCrLf & strErrMsg, "An error occurred!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        pf.lcProgressMessage.Text = String.Format("Plotting charts...")
        Application.DoEvents()
        ' And, not AndAlso, so both plot routines run even when the first returns False. Title
        ' text here comes from ShotHeader rather than from the Friend header fields; only the
        ' pressure caption uses strPressure. The shot time is shown as year, abbreviated month and
        ' day, two spaces, then 24-hour time.
        If PlotFullChart(cfxFull, SignalTrace, ShotHeader.Well.Name, ShotHeader.Well.UWI, "", ShotSampleRate) And PlotStripChart(cfxStripChart, SignalTrace, String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", ShotHeader.Time.DateTime), ShotHeader.DataHeader.Notes, "ELNOTIX Gauge Pressure = " & Me.strPressure, ShotSampleRate) Then
            pf.lcProgressMessage.Text = String.Format("Complete!")
            pf.Refresh()
            Application.DoEvents()

            ' UpdateMarkersLabels only repositions grid lines already on the axes, matching them
            ' by Text, so it runs after both charts are plotted.
            UpdateMarkersLabels()


            ' Series 0 to 4 follow ceditViewRawSignal, ceditViewStartKickFilter,
            ' ceditViewAveragedData, ceditViewCollarFilter and ceditPeaksOnlyData, in that order.
            ' The five CheckedChanged handlers use the same mapping, and applying it here brings
            ' the freshly plotted series in line with the check boxes.
            cfxFull.Series(0).Visible = ceditViewRawSignal.Checked
            cfxStripChart.Series(0).Visible = ceditViewRawSignal.Checked

            cfxFull.Series(1).Visible = ceditViewStartKickFilter.Checked
            cfxStripChart.Series(1).Visible = ceditViewStartKickFilter.Checked

            cfxFull.Series(2).Visible = ceditViewAveragedData.Checked
            cfxStripChart.Series(2).Visible = ceditViewAveragedData.Checked

            cfxFull.Series(3).Visible = ceditViewCollarFilter.Checked
            cfxStripChart.Series(3).Visible = ceditViewCollarFilter.Checked

            cfxFull.Series(4).Visible = ceditPeaksOnlyData.Checked
            cfxStripChart.Series(4).Visible = ceditPeaksOnlyData.Checked
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to show shot signal!", "An error occurred!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub
    ''' <summary>
    ''' Recomputes every marker position, label and shaded section from the indexes in SignalTrace,
    ''' and stores ReturnTime and FixedCalliperCount back into it. Each handler that moves a marker
    ''' calls it afterwards so the two charts and the labels agree.
    ''' </summary>
    Private Sub UpdateMarkersLabels()

        With cfxFull.AxisX
            ' On the full chart only the Data Start and Fluid Kick lines are moved. Its ten-collar
            ' span is shown through Sections(0) further down.
            For Each oCGL As CustomGridLine In .CustomGridLines
                With oCGL
                    If .Text = "Data Start" Then
                        .Value = Convert.ToDouble(SignalTrace.DataStart / ShotSampleRate)
                    ElseIf .Text = "Fluid Kick" Then
                        .Value = Convert.ToDouble(SignalTrace.FluidKick / ShotSampleRate)
                    End If
                End With
            Next
        End With
        ' Plot Strip-Chart Markers
        With cfxStripChart.AxisX
            For Each oCGL As CustomGridLine In .CustomGridLines
                With oCGL
                    ' Grid lines are found by their Text: 0 and 10 mark the span ends and 1 to 9
                    ' its tenths. Lines with any other text are left alone.
                    Select Case .Text
                        Case "Data Start"
                            .Value = Convert.ToDouble(SignalTrace.DataStart / ShotSampleRate)
                        Case "Fluid Kick"
                            .Value = Convert.ToDouble(SignalTrace.FluidKick / ShotSampleRate)
                        Case "0"
                            ' Only equal start and end hide the span lines. An end picked before
                            ' the start still draws them, running right to left.
                            If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
                                .Value = Convert.ToDouble(SignalTrace.StartTenCollarSpacing / ShotSampleRate)
                                .ShowLine = True
                                .ShowText = True
                            Else
                                .ShowLine = False
                                .ShowText = False
                            End If
                        Case "10"
                            If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
                                .Value = Convert.ToDouble(SignalTrace.EndTenCollarSpacing / ShotSampleRate)
                                .ShowLine = True
                                .ShowText = True
                            Else
                                .ShowLine = False
                                .ShowText = False
                            End If
                        Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                            If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
                                .Value = (SignalTrace.StartTenCollarSpacing + CType(SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing, Double) / 10 * Convert.ToDouble(.Text)) / ShotSampleRate
                                .ShowLine = True
                                .ShowText = True
                            Else
                                .ShowLine = False
                                .ShowText = False
                            End If
                    End Select

                End With
            Next
        End With

        ' The 0.0### format shows one to four decimals, so 1.5 prints as 1.5 and 1.23456 as
        ' 1.2346.
        lcStartTime.Text = "Data Start @ " & String.Format("{0:0.0###}", (SignalTrace.DataStart / ShotSampleRate))
        lcKickTime.Text = "Fluid Kick @ " & String.Format("{0:0.0###}", (SignalTrace.FluidKick / ShotSampleRate))

        ' ReturnTime is the kick's time after the start; a kick not after the start gives zero.
        If SignalTrace.FluidKick > SignalTrace.DataStart Then
            ' For DataStart 1000 and FluidKick 9000 at 2000 samples/s this is 4.0 s. The value is
            ' kept in SignalTrace because the double-click breakdown and the acoustic velocity
            ' dialog read it.
            SignalTrace.ReturnTime = (SignalTrace.FluidKick - SignalTrace.DataStart) / ShotSampleRate
            lcReturnTime.Text = "Return Time = " & String.Format("{0:0.0###}", (SignalTrace.ReturnTime)) & " second(s)"
        Else
            SignalTrace.ReturnTime = 0.0
            lcReturnTime.Text = "Return Time = 0.0 second(s)"
        End If

        lcStartTenCollars.Text = "Start @ " & String.Format("{0:0.0###}", (SignalTrace.StartTenCollarSpacing / ShotSampleRate))
        lcEndTenCollars.Text = "End @ " & String.Format("{0:0.0###}", (SignalTrace.EndTenCollarSpacing) / ShotSampleRate)
        ' This is a signed difference, so an end before the start shows a negative span.
        lcTenCollarSpacing.Text = "10 Collars = " & String.Format("{0:0.0###}", (SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing) / ShotSampleRate) & " second(s)"

        If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then

            ' The start-to-kick distance divided by the ten-collar width, times 10. For DataStart
            ' 1000, FluidKick 9000 and a span from 2000 to 3600, that is 8000 / 1600 * 10 = 50
            ' collars. Abs makes a reversed span count the same, while a kick before the start
            ' gives a negative count.
            SignalTrace.FixedCalliperCount = ((CType(SignalTrace.FluidKick - SignalTrace.DataStart, Double) / CType(Math.Abs(SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing), Double)) * 10)
            lcTenCollarCount.Text = "10-Collar Count = " & String.Format("{0:0.0}", SignalTrace.FixedCalliperCount) & " collar(s)"

        Else
            ' Both markers on one sample give no spacing, so the count is zero.
            SignalTrace.FixedCalliperCount = 0.0
            lcTenCollarCount.Text = "10-Collar Count = 0.0 collar(s)"

        End If

        ' These two counts are only displayed here. AcousticVelocityCount is set by the acoustic
        ' velocity dialog, and RollingCalliperCount is whatever SignalTrace already holds.
        lcAcousticVelocityCount.Text = "Acoustic Velocity Count = " & String.Format("{0:0.0}", SignalTrace.AcousticVelocityCount) & " collar(s)"
        lcRollingCalliperCount.Text = "Rolling Calliper Count = " & String.Format("{0:0.0}", SignalTrace.RollingCalliperCount) & " collar(s)"

        If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
            ' Sections(0) shades the span between the two ten-collar markers, in seconds.
            cfxStripChart.AxisX.Sections(0).From = Convert.ToDouble(SignalTrace.StartTenCollarSpacing / ShotSampleRate)
            cfxStripChart.AxisX.Sections(0).To = Convert.ToDouble(SignalTrace.EndTenCollarSpacing / ShotSampleRate)
            cfxStripChart.AxisX.Sections(0).Visible = True

            ' In Untethered mode the full chart's section is not updated; entering that mode hides
            ' it.
            If rgMarkingMode.EditValue.ToString <> "Marking Mode = Untethered" Then
                ' Show only if not untethered
                cfxFull.AxisX.Sections(0).From = Convert.ToDouble(SignalTrace.StartTenCollarSpacing / ShotSampleRate)
                cfxFull.AxisX.Sections(0).To = Convert.ToDouble(SignalTrace.EndTenCollarSpacing / ShotSampleRate)
                cfxFull.AxisX.Sections(0).Visible = True

            End If
        Else
            ' With no span, both shaded sections are hidden.
            cfxFull.AxisX.Sections(0).Visible = False
            cfxStripChart.AxisX.Sections(0).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A plain left click on the full chart scrolls the strip chart so the clicked time is centred,
    ''' keeping the strip chart's current view width. Both X axes are in seconds, so the value read
    ''' from one chart is used on the other directly.
    ''' </summary>
    Private Sub cfxFull_MouseClick(sender As Object, e As DravoTec.WinForms.HitTestEventArgs) Handles cfxFull.MouseClick
        ' ****************************************************************************
        ' CLICK FEATURE FOR X-AXIS NAVIGATION
        ' ****************************************************************************

        If My.Computer.Keyboard.AltKeyDown = False And My.Computer.Keyboard.ShiftKeyDown = False And My.Computer.Keyboard.CtrlKeyDown = False And e.Button = Windows.Forms.MouseButtons.Left Then
            ' None of the navigation keys are pressed

            ' Intercept the screen coordinates for X-Axis Click-Navigation
            Dim dblSelectedPoint As Double = cfxFull.AxisX.PixelToValue(e.X)

            ' Only clicks that hit these elements navigate; clicks on any other part of the chart
            ' do nothing.
            Select Case e.HitType
                Case HitType.AxisTicks, HitType.AxisLabel, HitType.AxisTitle, HitType.Text, HitType.AxisLine, HitType.Annotation, HitType.Series
                    ' Do some navigation
                    Dim dblViewWidth As Double
                    Dim dblViewStart As Double
                    Dim dblViewEnd As Double
                    cfxStripChart.AxisX.GetScrollView(dblViewStart, dblViewEnd)
                    dblViewWidth = dblViewEnd - dblViewStart

                    ' The view is pinned to zero on the left. With a 2 s view and a click at 0.6
                    ' s, the centred start would be -0.4, so the view becomes 0 to 2 s instead.
                    ' The right end is not limited here.
                    If dblSelectedPoint - dblViewWidth / 2 < 0 Then
                        dblViewStart = 0
                        dblViewEnd = dblViewStart + dblViewWidth
                    Else
                        dblViewStart = dblSelectedPoint - dblViewWidth / 2
                        dblViewEnd = dblSelectedPoint + dblViewWidth / 2
                    End If

                    cfxStripChart.AxisX.SetScrollView(dblViewStart, dblViewEnd)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' While the end of the span is being picked, the end marker follows the pointer as a live
    ''' preview, and the click handler later sets it for good. In Untethered mode, holding Shift
    ''' drags the whole span and keeps its width.
    ''' </summary>
    Private Sub cfxStripChart_MouseMove(sender As Object, e As DravoTec.WinForms.HitTestEventArgs) Handles cfxStripChart.MouseMove
        Select Case rgMarkingMode.EditValue
            Case "Marking Mode = Pick End of 10-Collar Spaces"
                Dim xv As Double = cfxStripChart.AxisX.PixelToValue(e.X)
                With cfxStripChart
                    ' The conversion rounds to the nearest sample first. The range check below
                    ' then clamps the result to 0 through TotalDataPoints - 1.
                    SignalTrace.EndTenCollarSpacing = CType(xv * ShotSampleRate, Integer)

                    If SignalTrace.EndTenCollarSpacing < 0 Then
                        SignalTrace.EndTenCollarSpacing = 0
                    ElseIf SignalTrace.EndTenCollarSpacing > SignalTrace.TotalDataPoints - 1 Then
                        SignalTrace.EndTenCollarSpacing = SignalTrace.TotalDataPoints - 1
                    End If

                    ' Update only the affected markers
                    With .AxisX
                        ' The grid line labelled 0 stays where it is in this mode, so only the
                        ' lines labelled 1 to 10 move.
                        For Each oCGL As CustomGridLine In .CustomGridLines
                            With oCGL
                                Select Case .Text
                                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                                        If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
                                            .Value = (SignalTrace.StartTenCollarSpacing + CType(SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing, Double) / 10 * Convert.ToDouble(.Text)) / ShotSampleRate
                                            .ShowLine = True
                                            .ShowText = True
                                        Else
                                            .ShowLine = False
                                            .ShowText = False
                                        End If
                                    Case "10"
                                        If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
                                            .Value = Convert.ToDouble(SignalTrace.EndTenCollarSpacing / ShotSampleRate)
                                            .ShowLine = True
                                            .ShowText = True
                                        Else
                                            .ShowLine = False
                                            .ShowText = False
                                        End If
                                End Select
                            End With
                        Next
                    End With

                    lcStartTenCollars.Text = "Start @ " & String.Format("{0:0.0###}", (SignalTrace.StartTenCollarSpacing / ShotSampleRate))
                    lcEndTenCollars.Text = "End @ " & String.Format("{0:0.0###}", (SignalTrace.EndTenCollarSpacing) / ShotSampleRate)
                    lcTenCollarSpacing.Text = "10 Collars = " & String.Format("{0:0.0###}", (SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing) / ShotSampleRate) & " second(s)"

                    If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
                        ' Uses the same formula as FixedCalliperCount in UpdateMarkersLabels, but
                        ' the result only goes to the label. The stored count is updated when the
                        ' click calls UpdateMarkersLabels.
                        lcTenCollarCount.Text = "10-Collar Count = " & String.Format("{0:0.0}", ((CType(SignalTrace.FluidKick - SignalTrace.DataStart, Double) / CType(Math.Abs(SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing), Double)) * 10)) & " collar(s)"
                    Else
                        lcTenCollarCount.Text = "10-Collar Count = 0.0 collar(s)"
                    End If

                    ' Only the strip chart's section follows the pointer; the full chart catches
                    ' up on the next UpdateMarkersLabels.
                    If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
                        .AxisX.Sections(0).From = Convert.ToDouble(SignalTrace.StartTenCollarSpacing / ShotSampleRate)
                        .AxisX.Sections(0).To = Convert.ToDouble(SignalTrace.EndTenCollarSpacing / ShotSampleRate)
                        .AxisX.Sections(0).Visible = True
                    Else
                        .AxisX.Sections(0).Visible = False
                    End If
                End With
            Case "Marking Mode = Untethered"
                ' Without Shift the pointer moves freely and the span stays where it is.
                If Not My.Computer.Keyboard.ShiftKeyDown Then Exit Sub
                Dim xv As Double = cfxStripChart.AxisX.PixelToValue(e.X)
                With cfxStripChart
                    ' Only the start is clamped to the sample range; the end is the start plus the
                    ' stored TenCollarSpacing.
                    SignalTrace.StartTenCollarSpacing = CType(Math.Min(Math.Max(0, xv * ShotSampleRate), SignalTrace.TotalDataPoints - 1), Integer)
                    SignalTrace.EndTenCollarSpacing = SignalTrace.StartTenCollarSpacing + TenCollarSpacing

                    ' Update only the affected markers
                    With .AxisX
                        For Each oCGL As CustomGridLine In .CustomGridLines
                            With oCGL
                                Select Case .Text
                                    ' The lines are shown without the equality test used
                                    ' elsewhere, since entering this mode required a positive
                                    ' width.
                                    Case "0"
                                        .Value = Convert.ToDouble(SignalTrace.StartTenCollarSpacing / ShotSampleRate)
                                        .ShowLine = True
                                        .ShowText = True
                                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                                        .Value = (SignalTrace.StartTenCollarSpacing + CType(SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing, Double) / 10 * Convert.ToDouble(.Text)) / ShotSampleRate
                                        .ShowLine = True
                                        .ShowText = True
                                    Case "10"
                                        .Value = Convert.ToDouble(SignalTrace.EndTenCollarSpacing / ShotSampleRate)
                                        .ShowLine = True
                                        .ShowText = True
                                End Select
                            End With
                        Next
                    End With

                    .AxisX.Sections(0).From = Convert.ToDouble(SignalTrace.StartTenCollarSpacing / ShotSampleRate)
                    .AxisX.Sections(0).To = Convert.ToDouble(SignalTrace.EndTenCollarSpacing / ShotSampleRate)
                    .AxisX.Sections(0).Visible = True

                    lcStartTenCollars.Text = "Start @ " & String.Format("{0:0.0###}", (SignalTrace.StartTenCollarSpacing / ShotSampleRate))
                    lcEndTenCollars.Text = "End @ " & String.Format("{0:0.0###}", (SignalTrace.EndTenCollarSpacing) / ShotSampleRate)

                End With
        End Select
    End Sub
    ''' <summary>
    ''' Zooms the strip chart's Y axis about the middle of its current range by the track-bar
    ''' factor, and a factor of 1 removes the zoom. For Min -1000 and Max 1000 at factor 4, the span
    ''' is 2000 and the zoom range is -250 to 250. A factor of zero or a range under 1 changes
    ''' nothing, not even the label.
    ''' </summary>
    Private Sub ztbcZoomFactor_EditValueChanged(sender As Object, e As EventArgs) Handles ztbcZoomFactor.EditValueChanged
        If ztbcZoomFactor.Value > 0 And cfxStripChart.AxisY.Max - cfxStripChart.AxisY.Min >= 1 Then
            Dim dblSpan As Double = cfxStripChart.AxisY.Max - cfxStripChart.AxisY.Min
            ' Multiple Zoom Levels
            If ztbcZoomFactor.Value = 1 Then
                ' Restore to normal
                cfxStripChart.AxisY.ZoomOff()
            Else
                With cfxStripChart
                    dblSpan = .AxisY.Max - .AxisY.Min
                    .AxisY.Zoom(.AxisY.Min + dblSpan / 2 - (dblSpan / 2) / ztbcZoomFactor.Value, .AxisY.Min + dblSpan / 2 + (dblSpan / 2) / ztbcZoomFactor.Value)
                    .AxisY.Visible = True
                End With
            End If
            ' The label shows the factor with no decimals, for example 4 x.
            lcZoomFactor.Text = String.Format("{0:0} x", ztbcZoomFactor.Value)
        End If
    End Sub

    ''' <summary>
    ''' Hide keeps the form and its SignalTrace alive, so the caller can read DialogResult and the
    ''' marker results after it returns.
    ''' </summary>
    Private Sub bbiCancel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Only Accept stores the zoom factor; the series check boxes are saved separately in
    ''' FormClosing.
    ''' </summary>
    Private Sub bbiAccept_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAccept.ItemClick

        ' Save the current settings
        My.Settings.ViewShot_ZoomFactor = CType(ztbcZoomFactor.Value, UInt32)
        My.Settings.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Keeps lcMarkingMode in step with the radio group, because cfxStripChart_MouseClick
    ''' dispatches on the label's text while MouseMove reads the radio group itself.
    ''' </summary>
    Private Sub rgMarkingMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgMarkingMode.SelectedIndexChanged

        UpdateMarkersLabels()

        lcMarkingMode.Text = CType(rgMarkingMode.EditValue, String)

        If rgMarkingMode.EditValue = "Marking Mode = None" Then
            cfxStripChart.Crosshairs = False
        ElseIf rgMarkingMode.EditValue = "Marking Mode = Untethered" Then
            ' Need to validate first that a calliper detection region has been defined
            If SignalTrace.StartTenCollarSpacing >= SignalTrace.EndTenCollarSpacing Then
                ' Untethered mode moves an existing span, so it needs a start strictly before the
                ' end; otherwise the mode is switched back to None.
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select a calliper spacing before attempting to Untether.",
                                                           "Cannot untether!",
                                                           MessageBoxButtons.OK,
                                                           MessageBoxIcon.Error)
                rgMarkingMode.EditValue = "Marking Mode = None"
            Else
                ' The width is set here and reused by each untethered move until the mode is
                ' entered again.
                TenCollarSpacing = SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing
                cfxFull.AxisX.Sections(0).Visible = False
                cfxStripChart.Crosshairs = False
            End If
        Else
            ' Each picking mode turns the crosshairs on, while None and Untethered turn them off.
            cfxStripChart.Crosshairs = True
        End If
    End Sub

    ''' <summary>
    ''' The Me.Enabled guard skips the change while the form is disabled. DisplayShotSignal
    ''' reapplies all five check boxes to the series after plotting.
    ''' </summary>
    Private Sub ceditViewRawSignal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewRawSignal.CheckedChanged
        With cfxFull
            If Me.Enabled Then .Series(0).Visible = ceditViewRawSignal.Checked
        End With
        With cfxStripChart
            If Me.Enabled Then .Series(0).Visible = ceditViewRawSignal.Checked
        End With
    End Sub
    Private Sub ceditViewStartKickFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewStartKickFilter.CheckedChanged
        With cfxFull
            If Me.Enabled Then .Series(1).Visible = ceditViewStartKickFilter.Checked
        End With
        With cfxStripChart
            If Me.Enabled Then .Series(1).Visible = ceditViewStartKickFilter.Checked
        End With
    End Sub

    Private Sub ceditViewAveragedData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewAveragedData.CheckedChanged
        With cfxFull
            If Me.Enabled Then .Series(2).Visible = ceditViewAveragedData.Checked
        End With
        With cfxStripChart
            If Me.Enabled Then .Series(2).Visible = ceditViewAveragedData.Checked
        End With
    End Sub
    Private Sub ceditViewCollarFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewCollarFilter.CheckedChanged
        With cfxFull
            If Me.Enabled Then .Series(3).Visible = ceditViewCollarFilter.Checked
        End With
        With cfxStripChart
            If Me.Enabled Then .Series(3).Visible = ceditViewCollarFilter.Checked
        End With
    End Sub

    Private Sub ceditPeaksOnlyData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditPeaksOnlyData.CheckedChanged
        With cfxFull
            If Me.Enabled Then .Series(4).Visible = ceditPeaksOnlyData.Checked
        End With
        With cfxStripChart
            If Me.Enabled Then .Series(4).Visible = ceditPeaksOnlyData.Checked
        End With
    End Sub

    ''' <summary>
    ''' The title falls back to the assembly name without its extension when the application title
    ''' is empty. Marking starts in None mode, and the five series check boxes are restored from
    ''' user settings, which FormClosing writes back.
    ''' </summary>
    Private Sub dxfrmViewShot_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim strTitle As String = If(
        My.Application.Info.Title <> "",
        My.Application.Info.Title,
        System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName))


        Me.Text = String.Format("{0} - View Shot Signal", strTitle)

        rgMarkingMode.EditValue = "Marking Mode = None"

        ' Read the chart view options from the user settings
        With My.Settings
            ceditViewRawSignal.Checked = .ViewShot_ShowRawSignal
            ceditViewStartKickFilter.Checked = .ViewShot_ShowSKTrace
            ceditViewAveragedData.Checked = .ViewShot_ShowAGData
            ceditViewCollarFilter.Checked = .ViewShot_ShowCFData
            ceditPeaksOnlyData.Checked = .ViewShot_ShowPeaksOnlyData
        End With
    End Sub

    ''' <summary>
    ''' Dispatches on the current marking mode. The clicked time becomes a sample index clamped to 0
    ''' through TotalDataPoints - 1, modifier keys then refine it, and the marker branches end with
    ''' UpdateMarkersLabels.
    ''' </summary>
    Private Sub cfxStripChart_MouseClick(sender As Object, e As DravoTec.WinForms.HitTestEventArgs) Handles cfxStripChart.MouseClick

        Dim dblSelectedPoint As Double = cfxStripChart.AxisX.PixelToValue(e.X)

        Select Case e.HitType
            Case HitType.AxisTicks, HitType.AxisLabel, HitType.AxisTitle, HitType.Text, HitType.AxisLine, HitType.Annotation, HitType.TextBackground, HitType.Series

                Select Case lcMarkingMode.Text

                    Case "Marking Mode = None"
                        Exit Sub
                    Case "Marking Mode = Pick Data Start"

                        ' A click at 1.2345 s with 2000 samples/s gives 2469; clicks left of zero
                        ' become 0.
                        SignalTrace.DataStart = CType(Math.Min(Math.Max(0, dblSelectedPoint * ShotSampleRate), SignalTrace.TotalDataPoints - 1), Integer)
                        ' Ctrl+Shift ignores the clicked point and instead searches the first
                        ' quarter second for the largest raw sample.
                        If My.Computer.Keyboard.CtrlKeyDown Then
                            If My.Computer.Keyboard.ShiftKeyDown Then
                                ' ********************************************
                                ' (Ctrl + Shift) - Move to next highest peak
                                ' ********************************************

                                Dim iEndPosition As Integer = CType(Math.Min(Math.Max(0, 0.25 * ShotSampleRate), SignalTrace.TotalDataPoints - 1), Integer)
                                Dim j As Integer = 0

                                Dim maxU As Double
                                Dim lngU As Integer
                                ' The scan starts with the quarter-second index as the best and
                                ' runs down to index 1, so at 2000 samples/s it checks 500 down to
                                ' 1. Strict > keeps the later index on ties, and index 0 is never
                                ' chosen.
                                lngU = iEndPosition
                                maxU = SignalTrace.DataPoints(lngU)

                                For i = iEndPosition - 1 To j + 1 Step -1
                                    If SignalTrace.DataPoints(i) > maxU Then
                                        lngU = i
                                        maxU = SignalTrace.DataPoints(i)
                                    End If
                                Next

                                SignalTrace.DataStart = lngU

                            Else
                                ' ********************************************
                                ' (Ctrl) - Zoom into peak...
                                ' ********************************************
                                '--> Next point that is either equal to zero or less than zero
                                For i = SignalTrace.DataStart To 1 Step -1
                                    ' Ctrl walks back from the clicked sample to the first index
                                    ' whose averaged value is zero or whose predecessor is
                                    ' negative. Stopping at 1 keeps i - 1 in range, and if nothing
                                    ' matches, DataStart stays at the click.
                                    If SignalTrace.AutoAveragedData(i) = 0 Or SignalTrace.AutoAveragedData(i - 1) < 0 Then
                                        SignalTrace.DataStart = i
                                        Exit For
                                    End If
                                Next i
                            End If

                        Else

                            If My.Computer.Keyboard.ShiftKeyDown Then
                                ' ********************************************
                                ' (Shift) - Move data start to beginning of data
                                ' ********************************************
                                SignalTrace.DataStart = 0
                            End If
                        End If

                        UpdateMarkersLabels()


                    Case "Marking Mode = Pick Fluid Kick"

                        ' Uses the same clamp as the data start. A right click then moves the kick
                        ' halfway back toward DataStart: with DataStart 1000 and a click at 5000
                        ' it becomes 5000 - 4000 \ 2 = 3000.
                        SignalTrace.FluidKick = CType(Math.Min(Math.Max(0, dblSelectedPoint * ShotSampleRate), SignalTrace.TotalDataPoints - 1), Integer)
                        If e.Button = Windows.Forms.MouseButtons.Right Then
                            ' Special handling - align the cursor between the Start-of-Data and the fluid kick...
                            ' This will be used to align the cursor and move it on screen...
                            SignalTrace.FluidKick = SignalTrace.FluidKick - (SignalTrace.FluidKick - SignalTrace.DataStart) \ 2
                        End If

                        ' The searches below run from the kick back to DataStart + 1, so they
                        ' never move the kick onto or before the start. If the kick is already at
                        ' or before the start, they find nothing and leave it.
                        Dim ifkEndPosition As Integer = SignalTrace.FluidKick
                        Dim StartPosition As Integer = SignalTrace.DataStart


                        If My.Computer.Keyboard.CtrlKeyDown = True Then
                            If My.Computer.Keyboard.ShiftKeyDown = True Then
                                '   ********************************************
                                '	(Ctrl + Shift) - MOVE FLUID KICK TO NEXT CROSSOVER
                                '	********************************************

                                ' Start at the end position and go from there...
                                For i = ifkEndPosition To StartPosition + 1 Step -1
                                    ' Ctrl+Shift looks for the crossing on the start/kick filtered
                                    ' trace, Ctrl alone on the averaged trace, and Shift alone on
                                    ' the raw samples. The test is the same each time: a zero
                                    ' value or a negative predecessor.
                                    If SignalTrace.StartKickFilteredData(i) = 0 Or SignalTrace.StartKickFilteredData(i - 1) < 0 Then
                                        SignalTrace.FluidKick = i
                                        Exit For
                                    End If
                                Next

                            Else
                                ' ********************************************
                                ' Zoom into peak...
                                ' ********************************************
                                '--> Next point that is either equal to zero or less than zero
                                For i = ifkEndPosition To StartPosition + 1 Step -1
                                    If SignalTrace.AutoAveragedData(i) = 0 Or SignalTrace.AutoAveragedData(i - 1) < 0 Then
                                        SignalTrace.FluidKick = i
                                        Exit For
                                    End If
                                Next
                            End If
                        Else
                            If My.Computer.Keyboard.ShiftKeyDown Then
                                ' ********************************************
                                ' (Shift) - Move fluid kick to the next crossover of the raw signal
                                ' ********************************************
                                For i = ifkEndPosition To StartPosition + 1 Step -1
                                    If SignalTrace.DataPoints(i) = 0 Or SignalTrace.DataPoints(i - 1) < 0 Then
                                        SignalTrace.FluidKick = i
                                        Exit For
                                    End If
                                Next
                            End If
                        End If

                        UpdateMarkersLabels()

                        ' After a right click the strip chart is centred on the resulting kick,
                        ' with the same left clamp as the full-chart click.
                        If e.Button = Windows.Forms.MouseButtons.Right Then


                            ' Special handling - align the cursor between the Start-of-Data and the fluid kick...
                            ' This will be used to align the cursor and move it on screen...
                            dblSelectedPoint = SignalTrace.FluidKick / ShotSampleRate

                            Dim dblViewWidth As Double
                            Dim dblViewStart As Double
                            Dim dblViewEnd As Double
                            cfxStripChart.AxisX.GetScrollView(dblViewStart, dblViewEnd)
                            dblViewWidth = dblViewEnd - dblViewStart

                            If dblSelectedPoint - dblViewWidth / 2 < 0 Then
                                dblViewStart = 0
                                dblViewEnd = dblViewStart + dblViewWidth
                            Else
                                dblViewStart = dblSelectedPoint - dblViewWidth / 2
                                dblViewEnd = dblSelectedPoint + dblViewWidth / 2
                            End If

                            cfxStripChart.AxisX.SetScrollView(dblViewStart, dblViewEnd)

                        End If

                    Case "Marking Mode = Pick Start of 10-Collar Spaces"

                        ' Ctrl snaps the start to the nearest peak in PeaksOnlyData.
                        SignalTrace.StartTenCollarSpacing = CType(Math.Min(Math.Max(0, dblSelectedPoint * ShotSampleRate), SignalTrace.TotalDataPoints - 1), Integer)

                        If My.Computer.Keyboard.CtrlKeyDown Then
                            ' Automatically pick the peak nearest to the area selected...
                            SignalTrace.StartTenCollarSpacing = FindNearestPeak(SignalTrace.StartTenCollarSpacing)
                        End If

                        ' The radio group change below moves the form into end picking, so the
                        ' next pointer move previews the end and the next click sets it.
                        UpdateMarkersLabels()

                        ' Proactively advance to the next state
                        rgMarkingMode.EditValue = "Marking Mode = Pick End of 10-Collar Spaces"


                    Case "Marking Mode = Pick End of 10-Collar Spaces"

                        SignalTrace.EndTenCollarSpacing = CType(Math.Min(Math.Max(0, dblSelectedPoint * ShotSampleRate), SignalTrace.TotalDataPoints - 1), Integer)

                        If My.Computer.Keyboard.CtrlKeyDown Then
                            ' Automatically pick the peak nearest to the area selected...
                            SignalTrace.EndTenCollarSpacing = FindNearestPeak(SignalTrace.EndTenCollarSpacing)
                        End If

                        ' Once the end is set, the mode drops back to None and the crosshairs are
                        ' also switched off here.
                        UpdateMarkersLabels()

                        ' Proactively advance to the next state
                        rgMarkingMode.EditValue = "Marking Mode = None"
                        cfxStripChart.Crosshairs = False

                    Case "Marking Mode = Untethered"
                        ' Unlike the Shift-drag in MouseMove, a click moves the span without
                        ' Shift. Ctrl snaps the new start to a peak, and the end keeps the stored
                        ' width.
                        SignalTrace.StartTenCollarSpacing = CType(Math.Min(Math.Max(0, dblSelectedPoint * ShotSampleRate), SignalTrace.TotalDataPoints - 1), Integer)

                        If My.Computer.Keyboard.CtrlKeyDown Then
                            ' Automatically pick the peak nearest to the area selected...
                            SignalTrace.StartTenCollarSpacing = FindNearestPeak(SignalTrace.StartTenCollarSpacing)
                        End If


                        SignalTrace.EndTenCollarSpacing = SignalTrace.StartTenCollarSpacing + TenCollarSpacing

                        UpdateMarkersLabels()


                End Select
            ' Clicks on other chart areas leave every marker unchanged.
            Case Else
                ' Do nothing...
                Exit Sub
        End Select


    End Sub

    ''' <summary>
    ''' Runs automatic kick detection with options that apply to this shot only, then centres the
    ''' strip chart on the new kick.
    ''' </summary>
    Private Sub bbiDetectKick_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDetectKick.ItemClick

        ' Reset the options to only apply to this shot

        Dim dlgKickOptions As New dxfrmDetectKickOptions With {.Text = "Kick Detection Options - This Shot Only!"}
        Dim dlgResult As DialogResult = dlgKickOptions.ShowDialog(Me)

        If dlgResult = Windows.Forms.DialogResult.OK Then

            Dim dblStartOffset As Double
            Dim dblViewStart As Double
            Dim dblViewEnd As Double
            Dim dblXOffset As Double
            Dim dblXViewWidth As Double

            ' SKFILTER is given the start/kick filtered trace and AUTOGAINED is not; both are
            ' given the current DataStart and the sample rate. Any other value leaves FluidKick
            ' unchanged, but the view is still redrawn and recentred.
            Select Case dlgKickOptions.rgDetectionMethod.EditValue.ToString
                Case "SKFILTER"
                    SignalTrace.FluidKick = DetermineFluidKickViaSKFilter(SignalTrace.StartKickFilteredData,
                                                                          SignalTrace.DataStart,
                                                                          ShotSampleRate,
                                                                          Convert.ToDouble(dlgKickOptions.seditIgnoreAfterStartSK.EditValue),
                                                                          Convert.ToDouble(dlgKickOptions.seditBoundaryAfterStartSK.EditValue),
                                                                          Convert.ToDouble(dlgKickOptions.seditPercentOfMaxSK.EditValue),
                                                                          dlgKickOptions.chkeditWorkBackwardsSK.Checked,
                                                                          CStr(dlgKickOptions.rgZeroCrossingTypeSK.EditValue),
                                                                          SignalTrace.DataPoints,
                                                                          SignalTrace.AutoAveragedData,
                                                                          SignalTrace.TotalDataPoints)


                Case "AUTOGAINED"
                    SignalTrace.FluidKick = DetermineFluidKickViaAutogainedData(SignalTrace.DataStart,
                                                                          ShotSampleRate,
                                                                          Convert.ToDouble(dlgKickOptions.seditIgnoreAfterStartAG.EditValue),
                                                                          Convert.ToDouble(dlgKickOptions.seditBoundaryAfterStartAG.EditValue),
                                                                          Convert.ToDouble(dlgKickOptions.seditPercentofMaxAG.EditValue),
                                                                          dlgKickOptions.chkditWorkBackwardsAG.Checked,
                                                                          CStr(dlgKickOptions.rgZeroCrossingTypeAG.EditValue),
                                                                          SignalTrace.DataPoints,
                                                                          SignalTrace.AutoAveragedData,
                                                                          SignalTrace.TotalDataPoints,
                                                                          Convert.ToInt16(dlgKickOptions.seditMultipleAG.EditValue),
                                                                          Convert.ToDouble(dlgKickOptions.seditSignificantPeakPercentAG.EditValue),
                                                                          Convert.ToDouble(dlgKickOptions.seditLookAheadAG.EditValue))
            End Select

            ' Repaint the screen and plot all markers, labels on screen. Repaint the chart.
            UpdateMarkersLabels()

            ' Centres the view on the kick, pinned to zero on the left. With a 2 s view, a kick at
            ' 0.8 s gives 0 to 2 s and a kick at 5.0 s gives 4.0 to 6.0 s.
            dblStartOffset = CType(SignalTrace.FluidKick / ShotSampleRate, Double)

            ' Get the current view of the horizontal scroll bar
            cfxStripChart.AxisX.GetScrollView(dblViewStart, dblViewEnd)

            ' Calculate the width of the current view...
            dblXViewWidth = dblViewEnd - dblViewStart

            ' Center the view on the fluid kick...
            If dblStartOffset - dblXViewWidth / 2 < 0 Then
                dblXOffset = 0
            Else
                dblXOffset = dblStartOffset - dblXViewWidth / 2
            End If

            cfxStripChart.AxisX.SetScrollView(dblXOffset, dblXOffset + dblXViewWidth)

        End If
        ' The dialog is closed and disposed whether or not OK was chosen.
        dlgKickOptions.Close()
        dlgKickOptions.Dispose()

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Works like kick detection but for the data start: detect with this shot's options, redraw,
    ''' then centre the strip chart on the result.
    ''' </summary>
    Private Sub bbiDetectStart_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDetectStart.ItemClick
        ' Reset the options to only apply to this shot

        Dim dlgStartOptions As New dxfrmDetectStartOptions With {.Text = "Start Detection Options - This Shot Only!"}
        Dim dlgResult As DialogResult = dlgStartOptions.ShowDialog(Me)

        If dlgResult = Windows.Forms.DialogResult.OK Then
            Dim dblStartOffset As Double
            Dim dblViewStart As Double
            Dim dblViewEnd As Double
            Dim dblXOffset As Double
            Dim dblXViewWidth As Double

            Select Case dlgStartOptions.rgDetectionMethod.EditValue
                Case "LOUDESTNOISE"
                    Dim sngMaxStart As Double
                    Dim lngIndex As Integer
                    Dim lngSamplesInFirst5Seconds As Integer

                    ' The window length in samples is rounded, and the loop runs from 0 through
                    ' that value inclusive, so a 5 s window at 2000 samples/s checks 10001
                    ' samples. Strict > keeps the earliest of equal maxima.
                    lngSamplesInFirst5Seconds = Convert.ToInt32(Convert.ToDouble(dlgStartOptions.seditStartWindow.EditValue) * ShotSampleRate)
                    sngMaxStart = SignalTrace.DataPoints(0)
                    lngIndex = 0

                    ' Find the loudest sample within the start window
                    For i = 0 To lngSamplesInFirst5Seconds
                        If SignalTrace.DataPoints(i) > sngMaxStart Then
                            sngMaxStart = SignalTrace.DataPoints(i)
                            lngIndex = i
                        End If
                    Next

                    SignalTrace.DataStart = lngIndex

                Case "FIXEDLOCATION"
                    ' The fixed location is a time in seconds, rounded to the nearest sample, and
                    ' it is not clamped to the data range.
                    SignalTrace.DataStart = Convert.ToInt32(Convert.ToDouble(dlgStartOptions.seditFixedLocation.EditValue) * ShotSampleRate)

                ' Any other method resets the start to the first sample.
                Case Else
                    SignalTrace.DataStart = 0
            End Select

            ' Repaint the screen and plot all markers, labels on screen. Repaint the chart.
            UpdateMarkersLabels()

            ' Set the view window accordingly (center).
            dblStartOffset = CType(SignalTrace.DataStart / ShotSampleRate, Double)
            cfxStripChart.AxisX.GetScrollView(dblViewStart, dblViewEnd)
            '==> Calculate the width of the current view
            dblXViewWidth = dblViewEnd - dblViewStart

            If dblStartOffset - dblXViewWidth / 2 < 0 Then
                dblXOffset = 0
            Else
                dblXOffset = dblStartOffset - dblXViewWidth / 2
            End If

            cfxStripChart.AxisX.SetScrollView(dblXOffset, dblXOffset + dblXViewWidth)

        End If
        dlgStartOptions.Close()
        dlgStartOptions.Dispose()

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Prints the strip chart as stacked time strips through a report preview. The options are read
    ''' before the Cancel check, so m_StripsPerPage, m_SecondsPerStrip and m_StripOverlap take the
    ''' dialog's values even when printing is cancelled.
    ''' </summary>
    Private Sub bbiPrint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrint.ItemClick

        Dim ChartStripPrintOptions As New dxfrmStripChartPrintOptions

        Dim dlgResult As DialogResult = ChartStripPrintOptions.ShowDialog()
        m_StripsPerPage = CType(ChartStripPrintOptions.seditStripsPerPage.EditValue, Short)
        m_SecondsPerStrip = CType(ChartStripPrintOptions.seditSecondsPerStrip.EditValue, Double)
        m_StripOverlap = CType(ChartStripPrintOptions.seditOverlapSeconds.EditValue, Double)

        ChartStripPrintOptions.Close()
        ChartStripPrintOptions.Dispose()

        GC.Collect()


        If dlgResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The progress form is shown modeless, with no abort button, while the chart copy and
        ' report are prepared; it is closed before the preview opens.
        Dim pf As New dxfrmProgress

        With pf
            .sbtnAbort.Visible = False
            .picWait.Image = My.Resources.Hourglass

            .lcProgressMessage.Text = "Preparing print preview..."
            .lcSubMessage.Text = ""
            .pbcShowProgress.Visible = False
            Application.DoEvents()
            .Show(Me)
            .Refresh()
            Application.DoEvents()
        End With


        m_firstPage = True

        ' Clone the original chart 
        Dim memStr As New MemoryStream
        ' Binary export and import give a separate chart. The print code can then resize it and
        ' change its scroll views without touching the on-screen strip chart.
        cfxStripChart.Export(FileFormat.Binary, memStr)
        memStr.Position = 0
        m_chart = New Chart
        m_chart.Import(FileFormat.Binary, memStr)
        m_chart.Border = New ImageBorder(ImageBorderType.LinearDiagonalDown, Color.Transparent)
        ' Series 0 to 3 are drawn one unit wide, and series 4 keeps the width it was copied with.
        m_chart.Series(0).Line.Width = 1
        m_chart.Series(1).Line.Width = 1
        m_chart.Series(2).Line.Width = 1
        m_chart.Series(3).Line.Width = 1


        m_chart.Titles.Clear()
        m_chart.AxisX.Title = New DravoTec.WinForms.Title
        m_chart.PlotAreaMargin.Top = 2
        m_chart.PlotAreaMargin.Bottom = 8
        m_chart.PlotAreaMargin.Left = 23
        m_chart.PlotAreaMargin.Right = 2
        ' Paint() calls will not reflect the latest properties until the Chart has been resized / updated.
        m_chart.UpdateSizeNow()
        m_chart.Refresh()


        ' The view starts at one strip plus its overlap, and PrintPage moves this window strip by
        ' strip.
        m_chart.AxisX.SetScrollView(0, m_SecondsPerStrip + m_StripOverlap)
        m_chart.AxisX.Step = 0.1
        m_chart.AxisY.SetScrollView(0, 0)
        m_chart.AxisY.Visible = False

        m_chart.Border.Color = Color.Transparent

        m_Document = New Printing.PrintDocument

        m_chart.AxisX.Min = 0

        ' The X range runs from 0 to one strip past the kick time, rounded up to whole strips,
        ' plus the overlap, and is capped at 33 s. For a kick at 5.0 s with 1.5 s strips and 0.1 s
        ' overlap, ceiling(6.5 / 1.5) = 5, so the range ends at 5 * 1.5 + 0.1 = 7.6 s. Without a
        ' kick after the start, the full 33 s is used.
        If SignalTrace.FluidKick > SignalTrace.DataStart Then
            Dim dblExtraPage As Double = Math.Ceiling(((SignalTrace.FluidKick / ShotSampleRate) + m_SecondsPerStrip) / m_SecondsPerStrip) * m_SecondsPerStrip + m_StripOverlap

            m_chart.AxisX.Max = Math.Min(33, dblExtraPage)
        Else
            m_chart.AxisX.Max = 33
        End If

        m_Document.DocumentName = "Strip Chart"
        ' PrintPage does the drawing for m_Document. m_firstPage was set above, so its first call
        ' sizes the copy and counts the strips.
        AddHandler m_Document.PrintPage, AddressOf PrintPage

        Dim NewReport As New xrBlankReport(m_Document)

        pf.Close()
        pf.Dispose()

        ' The preview is modal, so the report, document and chart copy are disposed only after it
        ' is closed.
        NewReport.ShowPreviewDialog()
        NewReport.Dispose()
        m_Document.Dispose()
        m_chart.Dispose()

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Print state shared by bbiPrint_ItemClick and PrintPage. m_chart is the chart copy, m_col is
    ''' the next strip to draw and m_colCount the number of strips, while m_row and m_rowCount end
    ''' the job after the last strip.
    ''' </summary>
    Private m_chart As Chart
    Private m_firstPage As Boolean
    Private m_col As Integer
    Private m_row As Integer
    Private m_colCount As Integer
    Private m_rowCount As Integer
    Private m_pageWidth As Integer
    Private m_pageHeight As Integer
    Private m_Document As Printing.PrintDocument

    ''' <summary>
    ''' Defaults used until the print options dialog supplies values: four strips per page, each 1.5
    ''' s long, with 0.1 s repeated at the start of the next strip.
    ''' </summary>
    Private m_StripsPerPage As Short = 4
    Private m_SecondsPerStrip As Double = 1.5
    Private m_StripOverlap As Double = 0.1

    ''' <summary>
    ''' Called once per page. The first call fits the chart copy to the margins and works out the
    ''' strip count. Each call then draws the header and footer text and up to m_StripsPerPage
    ''' strips, advancing m_col from one call to the next.
    ''' </summary>
    Private Sub PrintPage(sender As Object, ev As Printing.PrintPageEventArgs)
        Dim s As String
        Dim sz As SizeF
        Dim format As StringFormat
        Dim fStart As Double
        Dim fEnd As Double
        Dim vStart As Double
        Dim vEnd As Double
        Dim fYStart As Double
        Dim fYEnd As Double
        Dim vYStart As Double
        Dim vYEnd As Double

        If (m_firstPage) Then

            ' Sizing to the margin bounds happens only on the first page, before the strip count
            ' is taken from the axis range.
            m_chart.Width = ev.MarginBounds.Width
            m_chart.Height = ev.MarginBounds.Height
            m_chart.UpdateSizeNow()

            fStart = m_chart.AxisX.Min
            fEnd = m_chart.AxisX.Max
            m_chart.AxisX.GetScrollView(vStart, vEnd)
            m_chart.AxisY.GetScrollView(vYStart, vYEnd)
            ' The number of strips is the X range less the overlap divided by the strip length,
            ' rounded up. For example, a range of 0 to 12.1 s with 1.5 s strips and 0.1 s overlap
            ' gives 12.0 / 1.5 = 8 strips; 0 to 33 s gives 32.9 / 1.5 = 21.93, so 22 strips.
            m_colCount = Convert.ToInt32(Math.Ceiling((fEnd - fStart - m_StripOverlap) / m_SecondsPerStrip))
            m_col = 0

            fYStart = m_chart.AxisY.Min
            fYEnd = m_chart.AxisY.Max
            ' There is a single row, so the job ends when every strip has been drawn.
            m_rowCount = 1
            m_row = 0
            m_pageWidth = CInt(Math.Ceiling((vEnd - vStart) / Math.Abs(m_chart.AxisX.MinorStep)))
            m_firstPage = False
        End If

        sz = New SizeF
        format = New StringFormat
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        format.Trimming = StringTrimming.EllipsisCharacter

        s = strUWI
        ' Gives the height of one text line in the form's font. It places the UWI four lines and
        ' the shot time two lines above the top margin, and the footer one line below the bottom
        ' margin.
        sz = ev.Graphics.MeasureString("ABC", Font)
        ev.Graphics.DrawString(s, _
            Font, System.Drawing.Brushes.Blue, _
            New Rectangle(ev.MarginBounds.Left, _
                          CInt(ev.MarginBounds.Top - sz.Height * 4), _
                          ev.MarginBounds.Width, _
                          CInt(sz.Height)), format)
        ev.Graphics.DrawString(strShotDateTime, Font, Brushes.Black, New Rectangle(ev.MarginBounds.Left, CInt(ev.MarginBounds.Top - sz.Height * 2), ev.MarginBounds.Width, CInt(sz.Height)), format)
        format.Alignment = StringAlignment.Far
        ' The page number comes from the strip index before this page's strips are drawn. With 4
        ' strips per page, m_col 8 gives page 3, and 22 strips give 6 pages.
        s = String.Format("Page {0} of {1}", (m_col \ m_StripsPerPage) + 1, Math.Ceiling(m_colCount / m_StripsPerPage))
        sz = ev.Graphics.MeasureString(s, Font)
        ev.Graphics.DrawString(s, Font, Brushes.Black, New Rectangle(ev.MarginBounds.Left, CInt(ev.MarginBounds.Bottom + sz.Height), ev.MarginBounds.Width, CInt(sz.Height)), format)
        format.Alignment = StringAlignment.Near
        s = "Pressure = " & strPressure
        ' The pressure is left-aligned on the footer line in a box narrowed by the page text's
        ' width, so it stays clear of the right-aligned page number.
        ev.Graphics.DrawString(s, Font, Brushes.Blue, _
            New Rectangle(ev.MarginBounds.Left, CInt(ev.MarginBounds.Bottom + sz.Height), CInt(ev.MarginBounds.Width - sz.Width), CInt(sz.Height)), format)

        For i As Short = 1 To m_StripsPerPage
            If (m_col >= m_colCount) Then Exit For
            ' Each strip shows m_SecondsPerStrip plus the overlap, so neighbouring strips share
            ' m_StripOverlap seconds: strip 3 with 1.5 s strips and 0.1 s overlap covers 4.5 to
            ' 6.1 s.
            m_chart.AxisX.SetScrollView(m_col * m_SecondsPerStrip, (m_col * m_SecondsPerStrip) + (m_SecondsPerStrip + m_StripOverlap))
            ' Draw the scrollview and nothing else

            m_chart.Paint(ev.Graphics, New Rectangle(ev.MarginBounds.Left, CInt(ev.MarginBounds.Top + ev.MarginBounds.Height * (i - 1) / m_StripsPerPage), ev.MarginBounds.Width, CInt(ev.MarginBounds.Height / m_StripsPerPage)), PaintStyles.Control)
            m_col += 1


        Next
        ' With one row, reaching the last strip ends the job: m_row becomes 1, equal to
        ' m_rowCount, so HasMorePages is False.
        If (m_col = m_colCount) Then
            m_row += 1
            m_col = 0
        End If

        ev.HasMorePages = (m_row < m_rowCount)
        m_firstPage = Not ev.HasMorePages       ' a later print (the preview's Print button) starts again


    End Sub

    ''' <summary>
    ''' Prefills the acoustic velocity dialog with the gauge pressure, any manually entered pressure
    ''' and the return time last computed by UpdateMarkersLabels. On OK its count is stored in
    ''' SignalTrace and shown through UpdateMarkersLabels.
    ''' </summary>
    Private Sub bbiAcousticVelocityCount_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAcousticVelocityCount.ItemClick
        Dim dlgAVelcalc As New dxfrmAVelCalc
        dlgAVelcalc.GaugePressure = SignalTrace.Pressure
        dlgAVelcalc.ManuallyEnteredPressure = SignalTrace.ManuallyEnteredPressure
        dlgAVelcalc.seditReturnTime.EditValue = SignalTrace.ReturnTime
        dlgAVelcalc.seditWellheadPressure.EditValue = Math.Round(SignalTrace.Pressure, 2)

        Dim dlgResult As DialogResult = dlgAVelcalc.ShowDialog(Me)

        If dlgResult = Windows.Forms.DialogResult.OK Then
            With SignalTrace
                .AcousticVelocityCount = dlgAVelcalc.AcousticVelocityCount
            End With

            UpdateMarkersLabels()
        End If

        dlgAVelcalc.Close()
        dlgAVelcalc.Dispose()

        GC.Collect()
        Me.Activate()
        Me.BringToFront()
    End Sub


    ''' <summary>
    ''' Returns the index of the nearest sample whose PeaksOnlyData value is above zero, or
    ''' CurrentPosition if it is already on a peak or no peak exists. CurrentPosition must lie
    ''' within the trace, and the callers clamp it first. Ties go to the later peak: from 100, with
    ''' peaks at 90 and 110 it returns 110, and with peaks at 95 and 110 it returns 95.
    ''' </summary>
    Private Function FindNearestPeak(CurrentPosition As Integer) As Integer

        ' Already on a peak
        If SignalTrace.PeaksOnlyData(CurrentPosition) > 0 Then
            Return CurrentPosition
        End If

        Dim PeakPositionBefore As Integer
        Dim PeakFoundBefore As Boolean = False

        Dim PeakPositionAfter As Integer
        Dim PeakFoundAfter As Boolean

        'Look for the next peak previous
        For i As Integer = CurrentPosition - 1 To 0 Step -1
            If SignalTrace.PeaksOnlyData(i) > 0 Then
                PeakPositionBefore = i
                PeakFoundBefore = True
                Exit For
            End If
        Next

        ' Look for the next peak after
        PeakFoundAfter = False
        For i As Integer = CurrentPosition + 1 To SignalTrace.TotalDataPoints - 1
            If SignalTrace.PeaksOnlyData(i) > 0 Then
                PeakPositionAfter = i
                PeakFoundAfter = True
                Exit For
            End If
        Next

        ' Compare which of the two is closer 

        If Not PeakFoundBefore And Not PeakFoundAfter Then
            Return CurrentPosition
        ElseIf PeakFoundBefore And Not PeakFoundAfter Then
            Return PeakPositionBefore
        ElseIf PeakFoundAfter And Not PeakFoundBefore Then
            Return PeakPositionAfter
        Else
            ' both were found!
            If CurrentPosition - PeakPositionBefore < PeakPositionAfter - CurrentPosition Then
                Return PeakPositionBefore
            Else
                Return PeakPositionAfter
            End If
        End If

    End Function

    ''' <summary>
    ''' Shows a peak-based count while Shift, Ctrl and Alt are all held as the button goes down on
    ''' the full chart; MouseUp hides it again on release.
    ''' </summary>
    Private Sub cfxFull_MouseDown(sender As Object, e As HitTestEventArgs) Handles cfxFull.MouseDown
        ' Calculate peak-based count
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True Then
                If My.Computer.Keyboard.AltKeyDown = True Then


                    Dim Return_Count_Peaks As Integer = 0
                    Dim PeakBasedCount As Double = 0
                    Dim Peaks_PreviousPosition As Integer = -1
                    Dim Peaks_CurrentPosition As Integer = -1
                    Dim Peaks_DistanceBetweenThem As Double = 0
                    Dim Peaks_SpacingCount As Integer = 0
                    Dim Peaks_SpacingTotal As Double = 0
                    Dim Peaks_AverageSpacing As Double


                    ' Walks from DataStart through FluidKick inclusive. If the kick is before the
                    ' start, the loop does nothing and both labels show zero.
                    For i As Integer = SignalTrace.DataStart To SignalTrace.FluidKick

                        If SignalTrace.PeaksOnlyData(i) > 0 Then

                            ' Found the next point which is a peak
                            Return_Count_Peaks += 1
                            ' Every peak in the range is counted, but peaks lying exactly on the
                            ' start or the kick take no part in the spacing. The first interior
                            ' peak only becomes the previous position, because the starting value
                            ' -1 is below DataStart.
                            If i <> SignalTrace.DataStart And i <> SignalTrace.FluidKick Then

                                Peaks_CurrentPosition = i
                                If Peaks_PreviousPosition >= SignalTrace.DataStart Then

                                    ' Calculate for peak-based calliper count...

                                    Peaks_DistanceBetweenThem = Peaks_CurrentPosition - Peaks_PreviousPosition
                                    Peaks_SpacingCount += 1
                                    Peaks_SpacingTotal += Peaks_DistanceBetweenThem

                                End If

                                Peaks_PreviousPosition = Peaks_CurrentPosition
                            End If

                        End If
                    Next i

                    If Peaks_SpacingCount > 0 Then
                        Peaks_AverageSpacing = Peaks_SpacingTotal / Convert.ToDouble(Peaks_SpacingCount)

                    Else
                        Peaks_AverageSpacing = 0
                    End If

                    If Peaks_AverageSpacing > 0 Then
                        ' The count is the kick distance over the average peak spacing. Start 0,
                        ' kick 1000 and interior peaks at 100, 300 and 500 give spacings of 200,
                        ' so the count is 1000 / 200 = 5.0.
                        PeakBasedCount = Convert.ToDouble(SignalTrace.FluidKick - SignalTrace.DataStart) / Peaks_AverageSpacing
                    Else
                        PeakBasedCount = 0
                    End If

                    lcTotalPeaks.Text = "# of Peaks = " & String.Format("{0:0}", Return_Count_Peaks)
                    lcPeakCount.Text = "Peak-Based Count = " & String.Format("{0:0.0}", PeakBasedCount)

                    lcTotalPeaks.Visible = True
                    lcPeakCount.Visible = True

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releasing any mouse button over the full chart hides both labels.
    ''' </summary>
    Private Sub cfxFull_MouseUp(sender As Object, e As HitTestEventArgs) Handles cfxFull.MouseUp
        lcTotalPeaks.Visible = False
        lcPeakCount.Visible = False
    End Sub

    ''' <summary>
    ''' The help dialog is modal; afterwards this form is reactivated and raised.
    ''' </summary>
    Private Sub bbiHelp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHelp.ItemClick
        Dim dlgHelp As New dxfrmMarkingHelp
        dlgHelp.ShowDialog(Me)
        dlgHelp.Close()
        dlgHelp.Dispose()

        GC.Collect()
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Stores the series check boxes for the next Load; the zoom factor is saved only by Accept.
    ''' </summary>
    Private Sub dxfrmViewShot_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        With My.Settings
            .ViewShot_ShowRawSignal = ceditViewRawSignal.Checked
            .ViewShot_ShowSKTrace = ceditViewStartKickFilter.Checked
            .ViewShot_ShowAGData = ceditViewAveragedData.Checked
            .ViewShot_ShowCFData = ceditViewCollarFilter.Checked
            .ViewShot_ShowPeaksOnlyData = ceditPeaksOnlyData.Checked
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' In None mode, once a positive return time exists, a double-click shows the counts up to the
    ''' clicked time. A temporary Current Point line is drawn while the message box is open.
    ''' </summary>
    Private Sub cfxStripChart_MouseDoubleClick(sender As Object, e As HitTestEventArgs) Handles cfxStripChart.MouseDoubleClick

        If rgMarkingMode.EditValue.ToString = "Marking Mode = None" And SignalTrace.ReturnTime > 0 Then
            Select Case e.HitType
                Case HitType.AxisTicks, HitType.AxisLabel, HitType.AxisTitle, HitType.Text, HitType.AxisLine, HitType.Annotation, HitType.TextBackground, HitType.Series

                    Dim dblSelectedPoint As Double = cfxStripChart.AxisX.PixelToValue(e.X)
                    Dim lngSelectedPointOriginal As Integer = Convert.ToInt32(dblSelectedPoint * ShotSampleRate)

                    ' Only points at or after DataStart and within the X axis maximum are
                    ' reported; others are ignored.
                    If (lngSelectedPointOriginal >= SignalTrace.DataStart) And (dblSelectedPoint <= cfxStripChart.AxisX.Max) Then
                        ' Proceed in determining the different break-down calliper spacings
                        Dim dblXProp As Double = ((lngSelectedPointOriginal - SignalTrace.DataStart) / ShotSampleRate) / SignalTrace.ReturnTime

                        ' The fixed, acoustic velocity and manual counts are scaled by the
                        ' fraction of the return time elapsed at the point. DataStart 1000 at 2000
                        ' samples/s, a point at 3.0 s (sample 6000) and ReturnTime 5.0 give (5000
                        ' / 2000) / 5.0 = 0.5, so a fixed count of 50 reads 25. The rolling count
                        ' is computed from SpacingsArray instead.
                        Dim dblFixedCalliperCount As Double = SignalTrace.FixedCalliperCount * dblXProp
                        Dim dblAcousticVelocityCount As Double = SignalTrace.AcousticVelocityCount * dblXProp
                        Dim dblRollingCalliperCount As Double = CalculateRollingCalliperCount(SignalTrace.DataStart, lngSelectedPointOriginal, SpacingsArray, TotalSpacings)
                        Dim dblManualCalliperCount As Double = SignalTrace.ManuallyEnteredCount * dblXProp

                        Dim sInfo As String = String.Format("Time = {0:0.0###} second(s).", dblSelectedPoint) & vbCrLf & vbCrLf
                        sInfo &= String.Format("Fixed Calliper Count = {0:0.0} collar(s) (using linear ratio).", dblFixedCalliperCount) & vbCrLf & vbCrLf
                        sInfo &= String.Format("Acoustic Velocity Count = {0:0.0} collar(s) (using linear ratio).", dblAcousticVelocityCount) & vbCrLf & vbCrLf
                        sInfo &= String.Format("Rolling Calliper Count = {0:0.0} collar(s) (calculated).", dblRollingCalliperCount) & vbCrLf & vbCrLf
                        sInfo &= String.Format("Manual Count = {0:0.0} collar(s) (using linear ratio).", dblManualCalliperCount) & vbCrLf & vbCrLf


                        Dim oXGridLine As New DravoTec.WinForms.CustomGridLine
                        With oXGridLine
                            .Text = "Current Point"
                            .Value = dblSelectedPoint
                            .Width = 2
                            .Color = Color.DarkGreen
                            .TextColor = Color.Chocolate
                        End With
                        cfxStripChart.AxisX.CustomGridLines.Add(oXGridLine)
                        DevExpress.XtraEditors.XtraMessageBox.Show(sInfo, "View Shot Signal - Current Point Info", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ' get rid of the newly added custom gridline for current point
                        For i As Integer = 0 To cfxStripChart.AxisX.CustomGridLines.Count - 1
                            ' The first line with the text Current Point is removed. That is the
                            ' one just added unless another line already had that text.
                            If cfxStripChart.AxisX.CustomGridLines(i).Text = "Current Point" Then
                                cfxStripChart.AxisX.CustomGridLines.RemoveAt(i)
                                Exit For
                            End If
                        Next
                    End If

            End Select
        End If

    End Sub

    ''' <summary>
    ''' A right double-click in None mode picks a different collar filter and rebuilds the
    ''' collar-filtered and peaks-only traces. It then re-plots both charts and restores the strip
    ''' chart's scroll position saved before the re-plot.
    ''' </summary>
    Private Sub cfxFull_MouseDoubleClick(sender As Object, e As HitTestEventArgs) Handles cfxFull.MouseDoubleClick
        If rgMarkingMode.EditValue.ToString <> "Marking Mode = None" Or e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        Dim dblViewStart As Double
        Dim dblViewEnd As Double
        cfxStripChart.AxisX.GetScrollView(dblViewStart, dblViewEnd)

        Dim dlgChooseFilter As New dxfrmChooseFilter
        dlgChooseFilter.rgFilterChoice.EditValue = strFIRFilterVectorID

        Dim dlgResult As DialogResult = dlgChooseFilter.ShowDialog(Me)

        If dlgResult = Windows.Forms.DialogResult.OK Then

            Dim pf As New dxfrmProgress

            pf.lcProgressMessage.Text = "Changing collar display filter..."
            pf.lcSubMessage.Text = ""
            pf.pbcShowProgress.Visible = False
            Application.DoEvents()
            pf.Refresh()
            pf.Show(Me)
            pf.Refresh()
            Application.DoEvents()

            ' The new identifier is kept so the next double-click preselects it.
            strFIRFilterVectorID = dlgChooseFilter.rgFilterChoice.EditValue.ToString

            pf.lcProgressMessage.Text = String.Format("Preparing collar filtered values...")
            Application.DoEvents()

            ' Order matters: the band-pass output feeds the rolling average, and peaks are taken
            ' from the smoothed result. As a result, FindNearestPeak and the peak-based count
            ' follow the chosen filter.
            ApplyBandPassFilter(SignalTrace.AutoAveragedData, SignalTrace.CollarFilteredData, 32767, strFIRFilterVectorID)

            ' Calculate rolling average collar filtered data for smooth display on screen...
            pf.lcProgressMessage.Text = String.Format("Rolling averages...")
            Application.DoEvents()
            RollingAverage(32767, SignalTrace.CollarFilteredData, SignalTrace.TotalDataPoints)

            pf.lcProgressMessage.Text = String.Format("Preparing peaks-only data...")
            Application.DoEvents()
            MakePeaksOnlyData(SignalTrace.CollarFilteredData, SignalTrace.PeaksOnlyData, SignalTrace.TotalDataPoints)

            pf.lcProgressMessage.Text = String.Format("Re-plotting charts...")
            Application.DoEvents()
            ' And runs both plots even if the first fails. The captions come from the Friend
            ' header strings rather than from a shot header.
            If PlotFullChart(cfxFull, SignalTrace, strWellName, strUWI, "", ShotSampleRate) And PlotStripChart(cfxStripChart, SignalTrace, String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", Convert.ToDateTime(strShotDateTime)), strNotes, "ELNOTIX Gauge Pressure = " & Me.strPressure, ShotSampleRate) Then
                UpdateMarkersLabels()

                ' Restore the scroll position of the strip chart...
                cfxStripChart.AxisX.SetScrollView(dblViewStart, dblViewEnd)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Unable to show shot signal!", "An error occurred!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If


            pf.Close()
            pf.Dispose()


        End If

        dlgChooseFilter.Close()
        dlgChooseFilter.Dispose()

        GC.Collect()
        Application.DoEvents()
        Me.Activate()
        Me.BringToFront()
    End Sub
End Class
