' Zooms the strip chart vertically from a trackbar and copies ten-collar spacings from another
' grid row's shot file onto this form. The zoom handler narrows the Y axis around its midpoint,
' then recentres a fixed-width X scroll view on the current spacing. The clone handlers choose a
' source row (previous, next, or one picked in a dialog) and pass it to CloneSpacings.
' CloneSpacings rebuilds SpacingsArray from that file's start/end pairs, optionally snapping each
' end to the nearest peak, then refreshes the grid, chart sections, navigation buttons and markers
' in that order.
Imports DravoTec.WinForms
Imports DravoTec.WinForms.DataMapping
Imports Srs1Regression.modPeakFind
Imports System.Windows
Imports System.Data.OleDb
Imports DevExpress.XtraNavBar
Imports C1.C1Zip
Imports DevExpress.XtraEditors.Repository

Partial Public Class dxfrmRollingCount
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controls"

#End Region

    Private Sub ztbcZoomFactor_EditValueChanged(sender As Object, e As EventArgs) Handles ztbcZoomFactor.EditValueChanged
        ' Nothing happens unless the factor is positive and the Y axis spans at least 1 unit.
        If ztbcZoomFactor.Value > 0 And cfxStripChart.AxisY.Max - cfxStripChart.AxisY.Min >= 1 Then
            Dim ScrollMin As Double
            Dim ScrollMax As Double

            Dim CurrentScrollViewMiddle As Double  'seconds
            Dim CurrentScrollViewRange As Double
            Dim NewScrollViewStart As Double
            Dim NewScrollViewEnd As Double

            Dim CurrentYRange As Double = (cfxStripChart.AxisY.Max - cfxStripChart.AxisY.Min)

            If ztbcZoomFactor.Value = 1 Then
                'full extents
                cfxStripChart.AxisY.ZoomOff()
            Else
                With cfxStripChart
                    CurrentYRange = (.AxisY.Max - .AxisY.Min)
                    ' Keeps the midpoint and divides the half-span by the factor, e.g. Min 0, Max
                    ' 100, factor 4 gives a half-span of 12.5 and a zoom from 37.5 to 62.5.
                    .AxisY.Zoom(.AxisY.Min + (CurrentYRange / 2) - (CurrentYRange / 2 / ztbcZoomFactor.Value), .AxisY.Min + (CurrentYRange / 2) + (CurrentYRange / 2 / ztbcZoomFactor.Value))
                    .AxisY.Visible = True
                End With
            End If

            lcZoomFactor.Text = String.Format("{0:0} x", ztbcZoomFactor.Value)

            cfxStripChart.AxisX.GetScrollView(ScrollMin, ScrollMax)
            CurrentScrollViewRange = ScrollMax - ScrollMin
            ' The centre comes from the current spacing's StartTenSeconds and EndTenSeconds, while
            ' only the width comes from the chart's existing scroll view.
            CurrentScrollViewMiddle = StartTenSeconds + (EndTenSeconds - StartTenSeconds) / 2

            ' Clamps the window to start at 0. Both branches set the end to start + 1.5, so the
            ' view is always 1.5 wide. With a middle of 3 and a range of 1.5, the view runs from
            ' 2.25 to 3.75.
            If CurrentScrollViewMiddle - CurrentScrollViewRange / 2 < 0 Then
                NewScrollViewStart = 0
                NewScrollViewEnd = NewScrollViewStart + 1.5
            Else
                NewScrollViewStart = CurrentScrollViewMiddle - CurrentScrollViewRange / 2
                NewScrollViewEnd = NewScrollViewStart + 1.5
            End If

            cfxStripChart.AxisX.SetScrollView(NewScrollViewStart, NewScrollViewEnd)

        End If

    End Sub

    Private Sub CloneSpacings(ByVal FromGridRow As Integer)

        If gridView.IsDataRow(FromGridRow) Then
            Dim dr As DataRow = gridView.GetDataRow(FromGridRow)
            Dim strFileName As String = dr("FILE NAME")
            Dim strFileAndPath As String = ShotFileFolder & strFileName
            Dim allspacings() As Integer
            allspacings = GetCalliperSpacings(strFileAndPath)
            If allspacings Is Nothing Then
                TotalSpacings = 0
            Else
                ' The file returns a flat array of start/end pairs, so integer division counts the
                ' pairs and drops any odd trailing value. When the array is Nothing, the count is
                ' zeroed and SpacingsArray is left as it was.
                TotalSpacings = allspacings.Length \ 2

                If TotalSpacings > 0 Then
                    ReDim SpacingsArray(0 To TotalSpacings - 1)

                    Dim PeakSpacing As Integer

                    For SA As Integer = 0 To TotalSpacings - 1
                        With SpacingsArray(SA)
                            If ceditSnapToPeaks.Checked Then
                                ' StartTen, EndTen and TenCollarSpacing are not local, so the last
                                ' pair's values remain after the loop.
                                StartTen = allspacings((SA * 2))
                                EndTen = allspacings((SA * 2) + 1)

                                TenCollarSpacing = Math.Abs(EndTen - StartTen)

                                'snap to peaks
                                PeakSpacing = FindNearestPeak(allspacings((SA * 2)))
                                ' The tolerance is one collar's width times the snap setting. For
                                ' a 1000-sample spacing and a setting of 2, an end snaps only if a
                                ' peak lies within 200 samples. The spacing is measured before
                                ' snapping, so both ends share the same tolerance.
                                If Convert.ToDouble(Math.Abs(allspacings(SA * 2) - PeakSpacing)) <= (Convert.ToDouble(TenCollarSpacing) / 10) * seditSnapToleranceCollars.EditValue Then
                                    allspacings(SA * 2) = PeakSpacing
                                End If
                                PeakSpacing = FindNearestPeak(allspacings((SA * 2) + 1))
                                If Convert.ToDouble(Math.Abs(allspacings((SA * 2) + 1) - PeakSpacing)) <= (Convert.ToDouble(TenCollarSpacing) / 10) * seditSnapToleranceCollars.EditValue Then
                                    allspacings((SA * 2) + 1) = PeakSpacing
                                End If
                            End If

                            ' IDs are 1-based in file order.
                            .UniqueID = SA + 1
                            .StartTenCollarSpacing = allspacings((SA * 2))
                            .EndTenCollarSpacing = allspacings((SA * 2) + 1)
                            ' Converts sample positions to seconds using ShotSampleRate, rounded
                            ' to 4 decimals.
                            .StartAtSeconds = Math.Round(.StartTenCollarSpacing / ShotSampleRate, 4)
                            .EndAtSeconds = Math.Round(.EndTenCollarSpacing / ShotSampleRate, 4)
                        End With
                    Next

                End If
            End If

            ' The grid must be repopulated before MoveFirst so that the button states reflect the
            ' new rows.
            PopulateGrid()
            UpdateChartSections()

            GridViewSpacings.MoveFirst()
            If GridViewSpacings.IsFirstRow Then
                bbiPrevious.Enabled = False
            Else
                bbiPrevious.Enabled = True
            End If
            ' With a single spacing, the first row is also the last, so both Previous and Next end
            ' up disabled.
            If GridViewSpacings.IsLastRow Then
                bbiNext.Enabled = False
            Else
                bbiNext.Enabled = True
            End If

            UpdateMarkersLabels()

        End If

    End Sub


    Private Sub bbiClonePrevious_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClonePrevious.ItemClick
        ' If the row handle is not a data row, CloneSpacings does nothing.
        CloneSpacings(PreviousRowRCC)
        Me.Activate()
        Me.BringToFront()
    End Sub

    Private Sub bbiCloneNext_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCloneNext.ItemClick
        CloneSpacings(NextRowRCC)
        Me.Activate()
        Me.BringToFront()
    End Sub

    Private Sub bbiCloneOther_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCloneOther.ItemClick

        ' Cloning happens only on OK. The file name is read again from the chosen row inside
        ' CloneSpacings.
        Dim frm As New dxfrmPickSpacingsRow(gridView, CurrentRow)
        Dim res As DialogResult
        res = frm.ShowDialog(Me)
        If res = Windows.Forms.DialogResult.OK Then
            Dim strFileName As String
            Dim selectedRow As Integer

            strFileName = frm.strOtherFileName
            selectedRow = frm.GridRow

            CloneSpacings(selectedRow)

        End If
        ' The dialog is closed and disposed whatever the result, and focus then returns to this
        ' form.
        frm.Close()
        frm.Dispose()
        GC.Collect()

        Me.Activate()
        Me.BringToFront()

    End Sub

End Class
