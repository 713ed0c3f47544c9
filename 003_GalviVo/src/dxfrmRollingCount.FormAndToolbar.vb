' Lets the user mark ten-collar spacings on an acoustic shot trace and derives a rolling calliper
' count from them, alongside fixed-spacing, acoustic-velocity and manually entered counts. The
' constructor turns caller-supplied sample pairs into spacing records. DisplayCountingTraces then
' computes and plots the traces. The Load handler builds a default spacing if none exists, fills
' the spacings grid and chart sections, and refreshes the markers. Changing the focused grid row
' sets StartTen/EndTen, pans the chart and calls UpdateMarkersLabels, which recomputes the rolling
' count from the grid rows. Positions are kept as sample indices and shown as seconds by dividing
' by ShotSampleRate.
Imports System.IO
Imports System.Drawing.Printing
Imports DravoTec
Imports DravoTec.WinForms
Imports DravoTec.WinForms.Adornments
Imports System.Math
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

Partial Public Class dxfrmRollingCount
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declares and Class variables"

    Friend PreviousRowRCC As Integer = -1
    Friend NextRowRCC As Integer = -1
    Friend CurrentRow As Integer = -1
    Friend ShotFileFolder As String = ""
    Friend ShotFileName As String = ""
    ''' <summary>
    ''' Number of spacing records; UpdateMarkersLabels sizes its working array from it, so it must
    ''' match the grid's data row count.
    ''' </summary>
    Private TotalSpacings As Integer = 0
    ''' <summary>
    ''' Sample indices of the focused spacing's start and end, set on row focus; when they are equal
    ''' the 0–10 collar markers are hidden.
    ''' </summary>
    Private StartTen As Integer = 0
    Private EndTen As Integer = 0
    Private StartTenSeconds As Double = 0.0
    Private EndTenSeconds As Double = 0.0
    Private TenCollarSpacing As Integer = 0
    Private strFIRFilterVectorID As String = "BP201PTS 13-21"

#End Region

#Region "Class constructor and initializers"

    ''' <summary>
    ''' CalliperPoints is a flat list of sample indices read in pairs (start, end). An odd trailing
    ''' element is ignored because of the integer division.
    ''' </summary>
    Sub New(ByVal CalliperPoints() As Integer, ByVal SamplingRate As Single, ByRef View As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        gridView = View
        ShotSampleRate = SamplingRate

        ' A Nothing array leaves TotalSpacings at 0, so the Load handler will later build a
        ' default spacing.
        If CalliperPoints Is Nothing Then
            'No Spacings at all have been provided
            TotalSpacings = 0
        Else
            'Each spacing is given as a start and an end point
            TotalSpacings = CalliperPoints.Length \ 2
            If TotalSpacings > 0 Then
                ' Example: 6 points give 3 spacings with IDs 1–3; at 1000 samples/s a start of
                ' 2500 gives StartAtSeconds 2.5.
                ReDim SpacingsArray(TotalSpacings - 1)
                For i As Integer = 0 To TotalSpacings - 1
                    SpacingsArray(i).UniqueID = i + 1
                    SpacingsArray(i).StartTenCollarSpacing = CalliperPoints(i * 2)
                    SpacingsArray(i).EndTenCollarSpacing = CalliperPoints(i * 2 + 1)
                    SpacingsArray(i).StartAtSeconds = Round(SpacingsArray(i).StartTenCollarSpacing / ShotSampleRate, 4)
                    SpacingsArray(i).EndAtSeconds = Round(SpacingsArray(i).EndTenCollarSpacing / ShotSampleRate, 4)
                Next i
            End If
        End If
    End Sub

#End Region

#Region "Strip Chart window actual usefulness"

    ''' <summary>
    ''' Computes the counting traces into SignalTrace, then plots them, reporting progress on pf.
    ''' Either step failing shows the same error box and leaves the markers untouched.
    ''' </summary>
    Friend Sub DisplayCountingTraces(ByVal DataSamples() As Integer, ByVal pf As dxfrmProgress, ByVal ShotHeader As modAcousticShot.ShotHeader_Type)

        Dim CalcSuccess As Boolean
        Dim ErrMsg As String

        ' Prepare and plot the traces
        ErrMsg = ""
        ' Refresh plus DoEvents repaints the progress form, because the work below runs on the UI
        ' thread.
        pf.lcProgressMessage.Text = String.Format("Preparing data...")
        pf.Refresh()
        Application.DoEvents()

        CalcSuccess = modRollingCalliperCount.GetCountingTraces(DataSamples, ShotSampleRate, SignalTrace, ErrMsg, pf)

        If CalcSuccess Then
            'Plot new charts
            pf.lcProgressMessage.Text = String.Format("Plotting charts...")
            Application.DoEvents()

            If modRollingCalliperCount.PlotRollingCalliperChart(cfxStripChart, _
                    SignalTrace, _
                    ShotHeader.Well.UWI, _
                    ShotHeader.Time.DateTime, _
                    ShotHeader.DataHeader.Notes, ShotSampleRate) Then
                pf.lcProgressMessage.Text = String.Format("Complete!")
                pf.Refresh()
                Application.DoEvents()

                ' Markers are positioned only after a successful plot, because they are placed on
                ' the chart's X axis gridlines.
                UpdateMarkersLabels()

                ' Series 0, 1 and 2 are the averaged, collar-filter and peaks-only traces;
                ' visibility is reapplied after plotting so the chart matches the check boxes.
                cfxStripChart.Series(0).Visible = ceditViewAveragedData.Checked
                cfxStripChart.Series(1).Visible = ceditViewCollarFilter.Checked
                cfxStripChart.Series(2).Visible = ceditPeaksOnlyData.Checked

            Else
                XtraMessageBox.Show("Unable to show shot signal!", "An error occurred!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            XtraMessageBox.Show("Unable to show shot signal!", "An error occurred!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Gridlines are found by their text, so the chart must already contain lines labelled "Data
    ''' Start", "Fluid Kick" and "0" to "10". All values are in seconds.
    ''' </summary>
    Friend Sub UpdateMarkersLabels()
        'This routine will update the position of the CustomGridlines to match the information properties
        'that describe the location of each marker.
        'First, look/change the time markers
        With cfxStripChart
            Dim cg As CustomGridLine
            For Each cg In .AxisX.CustomGridLines
                Select Case cg.Text
                    Case "Data Start"
                        cg.Value = SignalTrace.DataStart / ShotSampleRate
                    Case "Fluid Kick"
                        cg.Value = SignalTrace.FluidKick / ShotSampleRate
                    Case "0"
                        If StartTen <> EndTen Then
                            cg.Value = StartTen / ShotSampleRate
                            cg.ShowLine = True
                            cg.ShowText = True
                        Else
                            cg.ShowLine = False
                            cg.ShowText = False
                        End If
                    Case "10"
                        If StartTen <> EndTen Then
                            cg.Value = EndTen / ShotSampleRate
                            cg.ShowLine = True
                            cg.ShowText = True
                        Else
                            cg.ShowLine = False
                            cg.ShowText = False
                        End If
                    ' Intermediate collars are spaced evenly. Example: StartTen 1000, EndTen 3000,
                    ' 1000 samples/s, label "3": (1000 + 2000/10*3)/1000 = 1.6 s.
                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        If StartTen <> EndTen Then
                            cg.Value = (StartTen + CType(EndTen - StartTen, Double) / 10 * Convert.ToDouble(cg.Text)) / ShotSampleRate
                            cg.ShowLine = True
                            cg.ShowText = True
                        Else
                            cg.ShowLine = False
                            cg.ShowText = False
                        End If
                End Select
            Next
        End With

        'Collect the spacings currently listed in the grid
        Dim SpacingsArray(TotalSpacings - 1) As modRollingCalliperCount.SpacingsArrayStructure
        Dim iCounter As Integer = 0 'Index of the next entry to fill
        For i As Integer = 0 To GridViewSpacings.DataRowCount - 1
            ' Skips group and other non-data rows so iCounter stays dense.
            If GridViewSpacings.IsDataRow(i) Then
                Dim Row As DataRow = GridViewSpacings.GetDataRow(i)
                SpacingsArray(iCounter).UniqueID = CType(Row.Item("UNIQUE ID"), Integer)
                SpacingsArray(iCounter).StartTenCollarSpacing = CType(Row.Item("START TEN COLLAR SPACING"), Integer)
                SpacingsArray(iCounter).EndTenCollarSpacing = CType(Row.Item("END TEN COLLAR SPACING"), Integer)
                SpacingsArray(iCounter).StartAtSeconds = CType(Row.Item("START SPACING (seconds)"), Double)
                SpacingsArray(iCounter).EndAtSeconds = CType(Row.Item("END SPACING (seconds)"), Double)
                iCounter += 1
            End If
        Next

        'Let's update the current rolling calliper count
        SignalTrace.RollingCalliperCount = modRollingCalliperCount.CalculateRollingCalliperCount(SignalTrace.DataStart, _
                        SignalTrace.FluidKick, SpacingsArray, TotalSpacings)
        ' The count is shown with one decimal, e.g. 38.25 displays as 38.3.
        lcRollingCalliperCount.Text = "Rolling Calliper Count = " & String.Format("{0:0.0}", SignalTrace.RollingCalliperCount) & " collar(s)"
    End Sub

#End Region

#Region "Main Properties Toolbar Actions"

    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        'The cancel button has been clicked
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' The form is hidden rather than closed, so the caller can still read DialogResult and the
        ' form's values.
        Me.Hide()
    End Sub

    Private Sub bbiAccept_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAccept.ItemClick
        'Save any changed chart properties

        My.Settings.RollingCalliperCount_ZoomFactor = CType(ztbcZoomFactor.Value, UInteger)
        ' Only the zoom factor is saved here; the check box and tolerance settings are saved in
        ' FormClosing.
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub ceditViewAveragedData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewAveragedData.CheckedChanged
        With cfxStripChart
            ' The Me.Enabled guard ignores check changes while the form is disabled, e.g. when
            ' Load sets the boxes from settings.
            If Me.Enabled Then .Series(0).Visible = ceditViewAveragedData.Checked
        End With
    End Sub

    Private Sub ceditViewCollarFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewCollarFilter.CheckedChanged
        With cfxStripChart
            If Me.Enabled Then .Series(1).Visible = ceditViewCollarFilter.Checked
        End With
    End Sub

    ''' <summary>
    ''' The snap-to-peaks box is also wired here. Toggling it only reapplies the peaks-only series
    ''' visibility, which follows ceditPeaksOnlyData.
    ''' </summary>
    Private Sub ceditPeaksOnlyData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditPeaksOnlyData.CheckedChanged, ceditSnapToPeaks.CheckedChanged
        With cfxStripChart
            If Me.Enabled Then .Series(2).Visible = ceditPeaksOnlyData.Checked
        End With
    End Sub

    Private Sub dxfrmRollingCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strTitle As String
        ' Falls back to the assembly name when no application title is set.
        If My.Application.Info.Title <> "" Then
            strTitle = My.Application.Info.Title
        Else
            strTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("{0} - Perform Rolling Calliper Count", strTitle)

        With My.Settings
            ceditViewAveragedData.Checked = .RollingCount_ShowAGData
            ceditViewCollarFilter.Checked = .RollingCount_ShowCFData
            ceditPeaksOnlyData.Checked = .RollingCount_ShowPeaksOnlyData
            ceditSnapToPeaks.Checked = .RollingCount_SnapToPeaks
            seditSnapToleranceCollars.EditValue = .RollingCount_CollarTolerance
        End With


        'We have to recalculate the spacings once the window has been loaded to allow for a default
        'if one is available or if none has been defined,
        'For instance, if we have an actual 10-Collar spacing, we can initialize the first spacing to
        'have the same length as the 10-collar spacing. Otherwise the first spacing starts at a point
        'that depends on the return time.

        Dim TCCount As Double
        Dim iFirstOffset As Integer
        Dim iSecondOffset As Integer

        'If no spacings were provided but a 10-collar spacing exists on the trace,
        'use that one as the first spacing.
        If TotalSpacings = 0 And SignalTrace.EndTenCollarSpacing > SignalTrace.StartTenCollarSpacing Then
            TotalSpacings += 1
            ReDim SpacingsArray(TotalSpacings - 1)

            'Let's add the spacing to the list
            Dim i As Integer = 0
            SpacingsArray(i).UniqueID = 1
            SpacingsArray(i).StartTenCollarSpacing = SignalTrace.StartTenCollarSpacing
            SpacingsArray(i).EndTenCollarSpacing = SignalTrace.EndTenCollarSpacing
            SpacingsArray(i).StartAtSeconds = Round(SpacingsArray(i).StartTenCollarSpacing / ShotSampleRate, 4)
            SpacingsArray(i).EndAtSeconds = Round(SpacingsArray(i).EndTenCollarSpacing / ShotSampleRate, 4)
        End If

        ' Still no spacing: estimate one from the peak-based count. Example: FluidKick 9000,
        ' DataStart 1000, TCCount 40 gives 8000/40*10 = 2000 samples per ten collars.
        If TotalSpacings = 0 Then
            TCCount = GetPeakBasedCount()
            If TCCount > 0 Then
                'Compute average tencollar spacing
                TenCollarSpacing = Abs(Convert.ToDouble(SignalTrace.FluidKick - SignalTrace.DataStart) / TCCount * 10)
            Else
                ' With no peak count the estimated spacing has zero length, so its end equals its
                ' start.
                TenCollarSpacing = 0
            End If

            'This is the case to define completely from scratch, but depending on what is available,
            'we try to assign "estimated" values to our spacing
            TotalSpacings += 1
            ReDim SpacingsArray(TotalSpacings - 1)

            'Let's add the spacing to the list

            Dim i As Integer = 0
            SpacingsArray(i).UniqueID = 1

            ' The start is chosen from the return time. Above 1.25 it starts at 0.5 s, e.g. 500
            ' samples at 1000 samples/s. Above 0.75 it starts at 0.25 s. Otherwise it starts at
            ' sample 0.
            Select Case SignalTrace.ReturnTime
                Case Is > 1.25
                    SpacingsArray(i).StartTenCollarSpacing = CInt(0.5 * ShotSampleRate)
                Case Is > 0.75
                    SpacingsArray(i).StartTenCollarSpacing = CInt(0.25 * ShotSampleRate)
                Case Else
                    SpacingsArray(i).StartTenCollarSpacing = 0
            End Select

            If ceditSnapToPeaks.Checked Then
                'Good time to snap to nearest positive peak
                iFirstOffset = FindNearestPeak(SpacingsArray(i).StartTenCollarSpacing)
                ' Snap only within the tolerance, converted from collars to samples: 2000/10 * 0.5
                ' collars = 100 samples. With a zero spacing the tolerance is 0, so only an exact
                ' peak is accepted.
                If Convert.ToDouble(Abs(SpacingsArray(i).StartTenCollarSpacing - iFirstOffset)) <= Convert.ToDouble(TenCollarSpacing) / 10 * seditSnapToleranceCollars.EditValue Then
                    'Within tolerance, snap to it
                    SpacingsArray(i).StartTenCollarSpacing = iFirstOffset
                End If
            End If

            ' The end is placed one estimated ten-collar length after the (possibly snapped)
            ' start, then snapped the same way.
            SpacingsArray(i).EndTenCollarSpacing = SpacingsArray(i).StartTenCollarSpacing + TenCollarSpacing
            If ceditSnapToPeaks.Checked Then
                'Good time to snap to nearest positive peak
                iSecondOffset = FindNearestPeak(SpacingsArray(i).EndTenCollarSpacing)
                If Convert.ToDouble(Abs(SpacingsArray(i).EndTenCollarSpacing - iSecondOffset)) <= Convert.ToDouble(TenCollarSpacing) / 10 * seditSnapToleranceCollars.EditValue Then
                    'Within tolerance, snap to it
                    SpacingsArray(i).EndTenCollarSpacing = iSecondOffset
                End If
            End If


            ' Seconds are derived last so they match the final snapped sample positions.
            SpacingsArray(i).StartAtSeconds = Round(SpacingsArray(i).StartTenCollarSpacing / ShotSampleRate, 4)
            SpacingsArray(i).EndAtSeconds = Round(SpacingsArray(i).EndTenCollarSpacing / ShotSampleRate, 4)

        End If

        'Compute the actual calliper count
        'Handle case of No calliper spacings yet

        If SignalTrace.StartTenCollarSpacing <> SignalTrace.EndTenCollarSpacing Then
            'We have conditions to perform this operation
            SignalTrace.FixedCalliperCount = ((SignalTrace.FluidKick - SignalTrace.DataStart) / Abs(SignalTrace.EndTenCollarSpacing - SignalTrace.StartTenCollarSpacing)) * 10
            ' Fixed count = (FluidKick - DataStart) / spacing length * 10. Example: 8000 / 2000 *
            ' 10 = 40.0 collars.
            lcTenCollarCount.Text = "10-Collar Count = " & String.Format("{0:0.0}", SignalTrace.FixedCalliperCount) & " collar(s)"
        Else
            'No Spacing yet. No Calliper Count
            lcTenCollarCount.Text = "10-Collar Count = 0.0 collar(s)"
        End If

        lcAcousticVelocityCount.Text = "Acoustic Velocity Count = " & String.Format("{0:0.0}", SignalTrace.AcousticVelocityCount) & " collar(s)"
        lcManuallyEnteredCount.Text = "Manually Entered Count = " & String.Format("{0:0.0}", SignalTrace.ManuallyEnteredCount) & " collar(s)"

        ' The grid is cleared and refilled only after SpacingsArray has its final contents from
        ' the branches above.
        InitData()
        SpacingsData.Clear()
        InitGridColumns()
        PopulateGrid()
        UpdateChartSections()

        ' FocusedRowChanged does nothing while the form is not yet visible, so the Previous/Next
        ' buttons are set here directly.
        GridViewSpacings.MoveFirst()
        If GridViewSpacings.IsFirstRow Then
            bbiPrevious.Enabled = False
        Else
            bbiPrevious.Enabled = True
        End If
        If GridViewSpacings.IsLastRow Then
            bbiNext.Enabled = False
        Else
            bbiNext.Enabled = True
        End If

        ' StartTen and EndTen are normally still equal at this point, so the collar markers start
        ' hidden and only the count and the data start and fluid kick lines update.
        UpdateMarkersLabels()

    End Sub

    ''' <summary>
    ''' A sample counts as a peak when PeaksOnlyData is positive there. CurrentPosition must lie
    ''' within the data. If no peak exists, the position is returned unchanged.
    ''' </summary>
    Private Function FindNearestPeak(ByVal CurrentPosition As Integer) As Integer
        'Finds the peak closest to CurrentPosition.
        'Firstly, check if currentposition is already a peak in itself.
        'then just return the currentposition value and proceed no further.
        If SignalTrace.PeaksOnlyData(CurrentPosition) > 0 Then
            Return CurrentPosition
        Else
            'Initialize a few working variables
            Dim StartingPoint As Integer
            Dim EndingPoint As Integer
            Dim StartPoint_Exists As Boolean = False
            Dim EndPoint_Exists As Boolean = False

            'Let's see what we can find before the initial point
            For i As Integer = CurrentPosition - 1 To 0 Step -1 '1 Samples Before
                If SignalTrace.PeaksOnlyData(i) > 0 Then
                    StartingPoint = i
                    StartPoint_Exists = True
                    Exit For
                End If
            Next

            'Let's see what we can find after the initial point
            For i As Integer = CurrentPosition + 1 To SignalTrace.TotalDataPoints - 1 '1 Samples After
                If SignalTrace.PeaksOnlyData(i) > 0 Then
                    EndingPoint = i
                    EndPoint_Exists = True
                    Exit For
                End If
            Next

            If Not StartPoint_Exists And Not EndPoint_Exists Then
                Return CurrentPosition
            ElseIf StartPoint_Exists And Not EndPoint_Exists Then
                Return StartingPoint
            ElseIf EndPoint_Exists And Not StartPoint_Exists Then
                Return EndingPoint
            Else
                ' A tie goes to the later peak: from 100 with peaks at 90 and 110, 10 < 10 is
                ' false, so 110 is returned.
                If CurrentPosition - StartingPoint < EndingPoint - CurrentPosition Then
                    Return StartingPoint
                Else
                    Return EndingPoint
                End If
            End If

        End If
    End Function

#End Region

#Region "Additional Form Event Handlers"

    Private Sub bbiHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHelp.ItemClick
        'Open help file
        Dim dxHelp As New dxfrmMarkingHelp
        ' Only the rolling-calliper page of the shared help form is shown.
        dxHelp.xtpDataStart.PageVisible = False
        dxHelp.xtpFluidKick.PageVisible = False
        dxHelp.xtpTenSpacing.PageVisible = False
        dxHelp.xtpUntethered.PageVisible = False
        dxHelp.xtpRollingCallipers.PageVisible = True

        ' ShowDialog blocks until help is dismissed; the form is then disposed and this window
        ' brought back to the front.
        dxHelp.ShowDialog(Me)
        dxHelp.Close()
        dxHelp.Dispose()
        GC.Collect()
        Me.Activate()
        Me.BringToFront()
    End Sub

    Private Sub dxfrmRollingCount_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'perform any required cleanups and save state
        With My.Settings
            ' The display and snap options persist here, on every close path, so the next Load
            ' restores them.
            .RollingCount_ShowAGData = ceditViewAveragedData.Checked
            .RollingCount_ShowCFData = ceditViewCollarFilter.Checked
            .RollingCount_ShowPeaksOnlyData = ceditPeaksOnlyData.Checked
            .RollingCount_SnapToPeaks = ceditSnapToPeaks.Checked
            .RollingCount_CollarTolerance = seditSnapToleranceCollars.EditValue
            .Save()
        End With
    End Sub

    Private Sub bbiNext_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNext.ItemClick
        ' Moving the grid focus raises FocusedRowChanged, which updates buttons, chart view and
        ' markers.
        GridViewSpacings.MoveNext()

    End Sub

    Private Sub bbiPrevious_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrevious.ItemClick
        GridViewSpacings.MovePrev()
    End Sub

    Private Sub GridViewSpacings_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewSpacings.FocusedRowChanged
        ' Ignored until the form is visible, and for non-data rows, which disable Remove and Flip
        ' Forward instead.
        If GridViewSpacings.IsDataRow(GridViewSpacings.FocusedRowHandle) And Me.Visible Then
            bbiRemove.Enabled = True

            If GridViewSpacings.IsFirstRow Then
                bbiPrevious.Enabled = False
            Else
                bbiPrevious.Enabled = True
            End If

            If GridViewSpacings.IsLastRow Then
                bbiNext.Enabled = False
            Else
                bbiNext.Enabled = True
            End If

            Dim CurrentRow As DataRow = GridViewSpacings.GetDataRow(GridViewSpacings.FocusedRowHandle)

            StartTen = CType(CurrentRow.Item("START TEN COLLAR SPACING"), Integer)
            EndTen = CType(CurrentRow.Item("END TEN COLLAR SPACING"), Integer)
            ' Spacing length in samples, taken from the focused row.
            TenCollarSpacing = Abs(EndTen - StartTen)

            ' Flip Forward is allowed only if a spacing of the same length fits after this one
            ' before the fluid kick. Example: EndTen 3000, length 2000, FluidKick 4500 gives 5000
            ' > 4500, so it is disabled.
            If EndTen + TenCollarSpacing <= SignalTrace.FluidKick Then
                bbiFlipForward.Enabled = True
            Else
                bbiFlipForward.Enabled = False
            End If

            StartTenSeconds = CType(CurrentRow.Item("START SPACING (seconds)"), Double)
            EndTenSeconds = CType(CurrentRow.Item("END SPACING (seconds)"), Double)

            'Make chart pan to center spacing in the middle of the display area
            Dim Maximum As Double
            Dim Minimum As Double
            Dim ViewMax As Double
            Dim ViewMin As Double

            'Get the current scrollbar position and params
            cfxStripChart.AxisX.GetScrollView(Minimum, Maximum)
            ViewMax = EndTenSeconds
            ' Places the view so the spacing's end sits half the current view width from its left
            ' edge, with the window fixed at 1.5 s. Example: view 0–1.5, end 2.0 s gives
            ' 1.25–2.75. Views that would start below 0 clamp to 0–1.5.
            If (ViewMax - ((Maximum - Minimum) / 2)) < 0 Then
                'We need to scroll to the left extremeties
                ViewMin = 0
                ViewMax = ViewMin + 1.5
            Else
                'It's possible to center current TenSpacing here
                ViewMin = ViewMax - ((Maximum - Minimum) / 2)
                ViewMax = ViewMin + 1.5
            End If

            cfxStripChart.AxisX.SetScrollView(ViewMin, ViewMax)

            Dim iSpacingID As Integer
            With GridViewSpacings
                iSpacingID = CType(CurrentRow.Item("UNIQUE ID"), Integer)
                For i As Integer = 0 To cfxStripChart.AxisX.Sections.Count - 1
                    ' Chart sections are labelled with spacing IDs, and Val reads the label as a
                    ' number. The matching section gets the active colour; all others, or all of
                    ' them when there is no valid ID, get the inactive colour.
                    If iSpacingID >= 1 And TotalSpacings > 0 Then
                        If iSpacingID = Val(cfxStripChart.AxisX.Sections(i).Text) Then
                            cfxStripChart.AxisX.Sections(i).BackColor = My.Settings.RollingCount_ActiveHighlight
                        Else
                            cfxStripChart.AxisX.Sections(i).BackColor = My.Settings.RollingCount_InactiveHighlight
                        End If
                    Else
                        cfxStripChart.AxisX.Sections(i).BackColor = My.Settings.RollingCount_InactiveHighlight
                    End If
                Next
            End With

            'Update the indicator markers
            UpdateMarkersLabels()
        Else
            bbiRemove.Enabled = False
            bbiFlipForward.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Print layout defaults, replaced by the print options dialog values: strips per page, seconds
    ''' per strip and overlap seconds.
    ''' </summary>
    Private m_StripsPerPage As Short = 4
    Private m_SecondsPerStrip As Double = 1.5
    Private m_StripOverlap As Double = 0.1

    Private Sub bbiPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrint.ItemClick
        'Get strips per page
        Dim dxStrips As New dxfrmStripChartPrintOptions
        Dim CustomReport As xrBlankReport

        Dim dr As DialogResult = dxStrips.ShowDialog()
        ' The dialog values are read before the form is disposed; the Cancel check follows.
        m_StripsPerPage = CType(dxStrips.seditStripsPerPage.EditValue, Short)
        m_SecondsPerStrip = CType(dxStrips.seditSecondsPerStrip.EditValue, Double)
        m_StripOverlap = CType(dxStrips.seditOverlapSeconds.EditValue, Double)
        dxStrips.Close()
        dxStrips.Dispose()
        GC.Collect()

        If dr = Windows.Forms.DialogResult.Cancel Then Exit Sub

        'Prepare external chart based on parameters
        m_firstPage = True
        Dim memStream As New System.IO.MemoryStream
        ' The on-screen chart is copied through a binary memory stream so print styling does not
        ' alter it. Position is reset to 0 so the import reads from the start.
        cfxStripChart.Export(FileFormat.Binary, memStream)
        memStream.Position = 0
        m_chart = New Chart
        m_chart.Import(FileFormat.Binary, memStream)
        m_chart.Border = New ImageBorder(ImageBorderType.LinearDiagonalDown, Color.Transparent)

        For i As Integer = 0 To m_chart.AxisX.Sections.Count - 1
            ' Sections alternate between two print colours, so adjacent spacings stay distinct
            ' without the on-screen active highlight.
            If i Mod 2 = 1 Then
                m_chart.AxisX.Sections(i).BackColor = My.Settings.RollingCount_Printing_OddHighlight
            Else
                m_chart.AxisX.Sections(i).BackColor = My.Settings.RollingCount_Printing_EvenHighlight
            End If
        Next

        m_chart.Series(0).Line.Width = 1
        m_chart.Series(1).Line.Width = 1
        m_chart.Series(2).Line.Width = 1
        m_chart.Titles.Clear()
        m_chart.AxisX.Title = New DravoTec.WinForms.Title()

        m_chart.PlotAreaMargin.Top = 2
        m_chart.PlotAreaMargin.Bottom = 8
        m_chart.PlotAreaMargin.Left = 23
        m_chart.PlotAreaMargin.Right = 2
        m_chart.UpdateSizeNow()

        'get the physical size of each plot area
        m_chart.Refresh()

        'Set the default view area for the strip chart
        m_chart.AxisX.SetScrollView(0, m_SecondsPerStrip + m_StripOverlap)
        m_chart.AxisX.Step = 0.1
        m_chart.AxisY.SetScrollView(0, 0)
        m_chart.AxisY.Visible = False
        m_chart.Border.Color = Color.Transparent

        'Commence printing
        m_Document = New PrintDocument
        m_chart.AxisX.Min = 0
        If SignalTrace.FluidKick > SignalTrace.DataStart Then
            ' The axis end is rounded up to a whole number of strips past the fluid kick, plus
            ' overlap, and capped at 33 s. Example: FluidKick 9 s, 1.5 s strips:
            ' ceiling(10.5/1.5)=7, 7*1.5+0.1 = 10.6 s.
            Dim TimeValue As Double = Ceiling((SignalTrace.FluidKick / ShotSampleRate + m_SecondsPerStrip) / m_SecondsPerStrip) * m_SecondsPerStrip + m_StripOverlap
            m_chart.AxisX.Max = Min(33, TimeValue)
        Else
            m_chart.AxisX.Max = 33
        End If
        m_Document.DocumentName = "Strip Chart"
        ' The PrintPage handler renders the pages; m_firstPage was reset above for this run.
        AddHandler m_Document.PrintPage, AddressOf PrintPage

        'Show the preview
        CustomReport = New xrBlankReport(m_Document)
        ' The preview dialog blocks, so the document and chart copy are disposed only after it
        ' closes.
        CustomReport.ShowPreviewDialog()

        CustomReport.Dispose()
        m_Document.Dispose()
        m_chart.Dispose()

        GC.Collect()
    End Sub

#End Region

End Class
