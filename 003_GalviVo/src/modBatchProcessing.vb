' Runs batch edits over the shot files listed in a DevExpress grid. Each Friend driver counts the
' rows whose SELECTED cell is True, shows a progress form with an abort button, unlocks the grid
' columns it will fill, and calls a private _SingleRow worker once per selected row. Each worker
' reads and validates one file, parses it into a ShotFileInfo_type, computes new values, copies
' them into the grid row and rewrites the whole file. Results build on each other through the
' files: kick detection reads the DataStart saved by DetectStarts, and the acoustic velocity pass
' reads the ReturnTime saved by the start or kick passes.
Option Explicit On

Imports System.IO
Imports DevExpress.XtraEditors

Module modBatchProcessing

    ''' <summary>
    ''' Holds every setting for one batch run, grouped under the section captions below. The SK
    ''' fields line up with the parameters of DetectFluidKicksSK, and the AG fields with those of
    ''' DetectFluidKicksAG, which also takes the peak multiple, significant peak percent and
    ''' look-ahead values.
    ''' </summary>
    Friend Structure BatchOptionsStructure

        '"BATCH OPTIONS" SECTION
        Public DetectDataStart As Boolean
        ''' <summary>
        ''' MarkStart_SingleRow recognizes only the strings "LOUDESTNOISE" and "FIXEDLOCATION" as a
        ''' detection method; any other string puts the start of data at sample 0.
        ''' </summary>
        Public strDetectionMethod As String
        Public LoudestNoiseWindowSeconds As Double
        Public FixedLocationSeconds As Double

        '"Detect & Mark Fluid Kick(s)"
        Public DetectFluidKick As Boolean
        Public strKickDetectionMethod As String
        Public IgnoreSecondsSK As Double
        Public PercentOfMaxSK As Double
        Public boolWorkBackToZeroSK As Boolean
        Public strWorkBackTraceNameSK As String
        Public IgnoreSecondsAG As Double
        Public PercentOfMaxAG As Double
        Public boolWorkBackToZeroAG As Boolean
        Public strWorkBackTraceNameAG As String
        Public PeakMultiple As Short
        Public SignificantPeakPercentAG As Double
        Public LookAheadSecondsAG As Double

        '"Perform Acoustic Velocity Count Calculations"
        Public PerformAcousticVelocityCount As Boolean
        Public AtmosphericPressure As Double
        Public WellheadTemperature As Double
        Public WellheadPressure As Double
        Public TempGradientImperial As Double
        Public GasSpecificGravity As Double
        Public CriticalTemperature As Double
        Public CriticalPressure As Double
        Public TravelTime As Double

        Public DataStart As Integer
        Public SamplingRate As Double
        Public DataPoints() As Double
        Public AutoGained() As Double

        Public TotalDataPoints As Integer

        Public SKFilteredData() As Double

        ''' <summary>
        ''' The parameter sets only DetectDataStart. Every other field keeps its default of zero,
        ''' False, an empty date or Nothing, so the arrays below must be allocated before anything
        ''' indexes them.
        ''' </summary>
        Public Sub New(ByVal boolProcessStarts As Boolean)
            Me.DetectDataStart = boolProcessStarts
        End Sub

    End Structure

    ''' <summary>
    ''' Sets the start-of-data sample index of one shot file and refreshes the values that depend on
    ''' it. It loads the file, picks the index by the chosen method, recomputes ReturnTime and
    ''' FixedCalliperCount from the FluidKick already stored in the file, clears the two other
    ''' counts, shows all five values in the grid row and then rewrites the file. Nothing happens
    ''' unless the handle is a data row and the view has at least one column.
    ''' </summary>
    Private Sub MarkStart_SingleRow(ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFilePath As String, ByVal SelectedRowHandle As Integer,
                                    ByVal strDetectionMethod As String, ByVal LoudestNoiseWindowSeconds As Double, ByVal FixedLocationSeconds As Double)

        If GridView1.IsDataRow(SelectedRowHandle) And GridView1.Columns.Count > 0 Then

            ' Assigning Nothing resets every field of the structure, so no value from the
            ' previously processed row carries over; FileName is the only field set before
            ' parsing.
            Dim ShotFileInfo As ShotFileInfo_type = Nothing
            ShotFileInfo.FileName = strCurrentFilePath

            Dim TempFileBytes() As Byte
            Dim strErrorMessage As String = ""
            ' IsValidFileNRT returns the file's bytes and reports problems through
            ' strErrorMessage. A Nothing or empty array, or any text in the message, sends control
            ' to the error box at the end instead of parsing.
            TempFileBytes = modShotFile.IsValidFileNRT(ShotFileInfo.FileName, strErrorMessage)

            If TempFileBytes IsNot Nothing AndAlso TempFileBytes.Length > 0 AndAlso strErrorMessage.Length = 0 Then
                If TempFileBytes.Length > 0 And strErrorMessage.Length = 0 Then
                    ' ParseFileBytes fills ShotFileInfo in place, including the DataSamples,
                    ' ShotHeader and AnalysisInfo values used below.
                    modShotFile.ParseFileBytes(TempFileBytes, ShotFileInfo, True)

                    ' Every later step converts between seconds and samples with this value:
                    ' seconds times it gives a sample index, and a sample difference divided by it
                    ' gives seconds. A header rate of 2000 gives 2.0.
                    Dim SampleRate As Single = Convert.ToSingle(ShotFileInfo.ShotHeader.SampleRate) / 1000.0F

                    Select Case strDetectionMethod

                        Case "LOUDESTNOISE"
                            ' Convert.ToInt32 rounds to the nearest integer and sends halves to
                            ' the even neighbour. With a rate of 2.0, a 3-second window gives 6
                            ' points, and a 1.25-second window gives 2.5, which becomes 2.
                            Dim SearchPoints As Integer = Convert.ToInt32(LoudestNoiseWindowSeconds * SampleRate)
                            Dim MaxValue As Double = CDbl(ShotFileInfo.DataSamples(0))
                            Dim MaxIndex As Integer = 0

                            ' The loop bound is inclusive, so SearchPoints + 1 samples are scanned
                            ' (indices 0 to 6 in the example). SearchPoints must stay below the
                            ' sample count, or the index runs past the end of DataSamples.
                            For CurrentPass As Integer = 0 To SearchPoints
                                If CDbl(ShotFileInfo.DataSamples(CurrentPass)) > MaxValue Then
                                    MaxValue = CDbl(ShotFileInfo.DataSamples(CurrentPass))
                                    MaxIndex = CurrentPass
                                End If
                            Next

                            ' The start is the first index holding the largest signed sample
                            ' value. The strict greater-than keeps the earliest index on ties, and
                            ' a large negative swing is never chosen. If no sample exceeds sample
                            ' 0, the start stays at 0.
                            ShotFileInfo.AnalysisInfo.DataStart = MaxIndex

                        Case "FIXEDLOCATION"
                            ' The start is the fixed time converted to a sample index. For
                            ' example, 1.5 seconds at a rate of 2.0 gives sample 3.
                            ShotFileInfo.AnalysisInfo.DataStart = Convert.ToInt32(FixedLocationSeconds * SampleRate)

                        Case Else
                            ' Any other method string falls back to the first sample.
                            ShotFileInfo.AnalysisInfo.DataStart = 0

                    End Select

                    ' A return time exists only when the kick lies after the start. A kick at or
                    ' before the start, including a kick of 0, gives 0. For example, kick 5000,
                    ' start 200 and rate 2.0 give 4800 / 2.0 = 2400, rounded to four decimals.
                    If ShotFileInfo.AnalysisInfo.FluidKick > ShotFileInfo.AnalysisInfo.DataStart Then
                        ShotFileInfo.AnalysisInfo.ReturnTime = Math.Round((ShotFileInfo.AnalysisInfo.FluidKick - ShotFileInfo.AnalysisInfo.DataStart) / SampleRate, 4)
                    Else
                        ShotFileInfo.AnalysisInfo.ReturnTime = 0.0
                    End If

                    ' Equal collar-spacing markers would mean dividing by zero, so that case gives
                    ' 0 instead.
                    If ShotFileInfo.AnalysisInfo.StartTenCollarSpacing <> ShotFileInfo.AnalysisInfo.EndTenCollarSpacing Then
                        ' The kick-to-start distance in samples is divided by the span of ten
                        ' collar spacings and then multiplied by 10. Math.Abs lets the two markers
                        ' come in either order. For example, kick 5000, start 200 and markers 1000
                        ' and 1300 give 4800 / 300 × 10 = 160, which is then rounded to three
                        ' decimals.
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = (CDbl(ShotFileInfo.AnalysisInfo.FluidKick - ShotFileInfo.AnalysisInfo.DataStart) / CDbl(Math.Abs(ShotFileInfo.AnalysisInfo.EndTenCollarSpacing - ShotFileInfo.AnalysisInfo.StartTenCollarSpacing))) * 10.0
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = Math.Round(ShotFileInfo.AnalysisInfo.FixedCalliperCount, 3)
                    Else
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = 0.0
                    End If
                    ' Both counts depended on the old start, so they are zeroed rather than left
                    ' stale. PerformAVelCalcs later fills the acoustic velocity count again from
                    ' the saved ReturnTime.
                    ShotFileInfo.AnalysisInfo.AcousticVelocityCount = 0.0
                    ShotFileInfo.AnalysisInfo.RollingCalliperCount = 0.0

                    ' The five columns written here must be writable; DetectStarts clears their
                    ' ReadOnly flag before it calls this worker.
                    Dim CurrentRow As DataRow = GridView1.GetDataRow(SelectedRowHandle)
                    CurrentRow.Item("START OF DATA") = ShotFileInfo.AnalysisInfo.DataStart
                    CurrentRow.Item("RETURN TIME (seconds)") = ShotFileInfo.AnalysisInfo.ReturnTime
                    CurrentRow.Item("FIXED CALLIPER COUNT") = ShotFileInfo.AnalysisInfo.FixedCalliperCount
                    CurrentRow.Item("ACOUSTIC VELOCITY COUNT") = ShotFileInfo.AnalysisInfo.AcousticVelocityCount
                    CurrentRow.Item("ROLLING CALLIPER COUNT") = ShotFileInfo.AnalysisInfo.RollingCalliperCount

                End If

                Try
                    ' Rebuilds the complete file image from the parsed parts, carrying the updated
                    ' AnalysisInfo. WriteAllBytes with append set to False replaces the file's
                    ' whole contents.
                    TempFileBytes = modBinaryFunctions.CreateBinaryFileBytesNRT(ShotFileInfo.DeviceInfo, ShotFileInfo.Coefficients, ShotFileInfo.ShotHeader,
                                                                                ShotFileInfo.JustShotDataBytes, ShotFileInfo.DataSamples, True,
                                                                                ShotFileInfo.AnalysisInfo, True, ShotFileInfo.CalliperPoints)
                    My.Computer.FileSystem.WriteAllBytes(ShotFileInfo.FileName, TempFileBytes, False)
                Catch ex As Exception
                    strErrorMessage = String.Format("Unable to update file ({0})!", ShotFileInfo.FileName) & vbCrLf & vbCrLf & ex.Message
                    XtraMessageBox.Show(strErrorMessage, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                ' Shown when the file cannot be read or fails validation. The text is whatever
                ' IsValidFileNRT reported, and the grid row is left as it was.
                XtraMessageBox.Show(strErrorMessage, String.Format("{0} - Problem opening data file!", ShotFileInfo.FileName),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Drives MarkStart_SingleRow over every selected row and reports progress on a form owned by
    ''' f. The folder path is joined directly to each FILE NAME cell, so it must already end with a
    ''' path separator.
    ''' </summary>
    Friend Sub DetectStarts(ByVal f As dxfrmStartup, ByRef data As DataTable, ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFolderPath As String,
                            ByVal strDetectionMethod As String, ByVal LoudestNoiseWindowSeconds As Double, ByVal FixedLocationSeconds As Double)

        ' A first pass counts the selected rows so the progress bar maximum and the "of" total are
        ' known before any file is touched. Because the count is a UInt16, more than 65535
        ' selected rows would raise an overflow exception.
        Dim RowCount As UInt16 = 0
        For x As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x)
                If CurrentRow.Item("SELECTED") = True Then RowCount += 1US
            End If
        Next x

        ' With nothing selected, the user is told and no columns are unlocked or files opened.
        If RowCount = 0US Then
            XtraMessageBox.Show("There are no Shots that are SELECTED!", "Mark Starts-of-Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The form's abort button sets boolAbort, which the loop checks after each row.
        Dim f1 As New dxfrmProgress
        f1.sbtnAbort.Visible = True
        f1.picWait.Image = My.Resources.wormcogs
        f1.lcProgressMessage.Text = "Marking Starts-of-Data..."
        f1.lcSubMessage.Text = ""
        f1.pbcShowProgress.Properties.Minimum = 0
        f1.pbcShowProgress.Properties.Maximum = CInt(RowCount)
        f1.pbcShowProgress.Position = 0
        ' Pumping messages before and after Show lets the progress form paint before the first,
        ' possibly slow, file is processed.
        Application.DoEvents()
        f1.Show(f)
        f1.Refresh()
        Application.DoEvents()
        Dim sw As New Stopwatch
        With sw : .Reset() : .Start() : End With

        ' These five columns are read-only in normal use. They are unlocked only for the batch
        ' because the worker writes all five into each processed row.
        data.Columns("START OF DATA").ReadOnly = False
        data.Columns("RETURN TIME (seconds)").ReadOnly = False
        data.Columns("FIXED CALLIPER COUNT").ReadOnly = False
        data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = False
        data.Columns("ROLLING CALLIPER COUNT").ReadOnly = False

        Dim CurrentPass As UInt16 = 0US

        Try
            ' Row handles 0 to DataRowCount - 1 follow the view's current sorting and filtering,
            ' so the handle passed to the worker is the same row whose cells are read here.
            For x1 As Integer = 0 To GridView1.DataRowCount - 1
                If GridView1.IsDataRow(x1) Then
                    Dim CurrentRow As DataRow = GridView1.GetDataRow(x1)
                    If CurrentRow.Item("SELECTED") = True Then
                        ' The worker opens, updates and rewrites one file synchronously. Any
                        ' message box it shows halts the batch until the user dismisses it.
                        MarkStart_SingleRow(GridView1, strCurrentFolderPath & CurrentRow.Item("FILE NAME"), x1,
                                            strDetectionMethod, LoudestNoiseWindowSeconds, FixedLocationSeconds)
                        CurrentPass += 1US
                        f1.lcProgressMessage.Text = String.Format("Processing [STARTS]: {0}... {1:###,##0} of {2:###,##0}", CurrentRow.Item("DATE - TIME"), CurrentPass, RowCount)
                        ' Integer division truncates to whole seconds, so 2999 ms shows as 2.
                        f1.lcSubMessage.Text = String.Format("Elapsed time: {0:###,##0} second(s)", sw.ElapsedMilliseconds \ 1000)
                        f1.pbcShowProgress.Position = CInt(CurrentPass)
                        ' Pumping messages here redraws the form and lets a click on abort
                        ' register. The abort takes effect only after the current file has been
                        ' written.
                        Application.DoEvents()
                        If f1.boolAbort Then Exit For
                    End If
                End If
            Next x1
        Finally
            ' This is reached after a normal finish, an abort or a file that throws, so the columns
            ' are locked again and the progress form closed either way.
            data.Columns("START OF DATA").ReadOnly = True
            data.Columns("RETURN TIME (seconds)").ReadOnly = True
            data.Columns("FIXED CALLIPER COUNT").ReadOnly = True
            data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = True
            data.Columns("ROLLING CALLIPER COUNT").ReadOnly = True

            sw.Stop() : sw = Nothing
            f1.Close() : f1.Dispose()
        End Try
        ' A full collection is forced once the batch ends and the per-file byte arrays and the
        ' form are out of use.
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Runs the SK-filter kick detection over every selected row, in the same pattern as
    ''' DetectStarts. The ignore, boundary, percent, work-back and zero-crossing settings are passed
    ''' through unchanged to each row.
    ''' </summary>
    Friend Sub DetectFluidKicksSK(ByVal f As dxfrmStartup, ByRef data As DataTable, ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFolderPath As String,
                                  ByVal IgnoreSecondsAfterStartSK As Double, ByVal BoundarySecondsAfterStartSK As Double, ByVal PercentOfMaxSK As Double, ByVal boolWorkBackwardsSK As Boolean, ByVal strZeroCrossingTypeSK As String)
        ' Counted first for the progress total; like DetectStarts, the UInt16 count limits the
        ' batch to 65535 selected rows.
        Dim RowCount As UInt16 = 0
        For x As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x)
                If CurrentRow.Item("SELECTED") = True Then RowCount += 1US
            End If
        Next x

        If RowCount = 0US Then
            XtraMessageBox.Show("There are no Shots that are SELECTED!", "Detect and Mark Fluid Kicks", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim f1 As New dxfrmProgress
        f1.sbtnAbort.Visible = True
        f1.picWait.Image = My.Resources.wormcogs
        f1.lcProgressMessage.Text = "Detecting Fluid Kicks..."
        f1.lcSubMessage.Text = ""
        f1.pbcShowProgress.Properties.Minimum = 0
        f1.pbcShowProgress.Properties.Maximum = CInt(RowCount)
        f1.pbcShowProgress.Position = 0
        Application.DoEvents()
        f1.Show(f)
        f1.Refresh()
        Application.DoEvents()

        Dim sw As New Stopwatch
        With sw : .Reset() : .Start() : End With

        ' A new kick changes the return time and the calliper counts, so those columns are
        ' unlocked along with FLUID KICK.
        data.Columns("FLUID KICK").ReadOnly = False
        data.Columns("RETURN TIME (seconds)").ReadOnly = False
        data.Columns("FIXED CALLIPER COUNT").ReadOnly = False
        data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = False
        data.Columns("ROLLING CALLIPER COUNT").ReadOnly = False

        Dim CurrentPass As UInt16 = 0US

        For x1 As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x1) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x1)
                If CurrentRow.Item("SELECTED") = True Then
                    ' Each call finishes rewriting its file before the progress text is updated.
                    DetectFluidKickSK_SingleRow(GridView1, strCurrentFolderPath & CurrentRow.Item("FILE NAME"), x1,
                                                IgnoreSecondsAfterStartSK, BoundarySecondsAfterStartSK, PercentOfMaxSK, boolWorkBackwardsSK, strZeroCrossingTypeSK)
                    CurrentPass += 1US
                    f1.lcProgressMessage.Text = String.Format("Processing [FLUID KICKS]: {0}... {1:###,##0} of {2:###,##0}", CurrentRow.Item("DATE - TIME"), CurrentPass, RowCount)
                    f1.lcSubMessage.Text = String.Format("Elapsed time: {0:###,##0} second(s)", sw.ElapsedMilliseconds \ 1000)
                    f1.pbcShowProgress.Position = CInt(CurrentPass)
                    Application.DoEvents()
                    ' Abort is honoured only between files, after the current one has been saved.
                    If f1.boolAbort Then Exit For
                End If
            End If
        Next x1

        ' Relocked after both a normal finish and an abort, because both leave the loop and
        ' continue here.
        data.Columns("FLUID KICK").ReadOnly = True
        data.Columns("RETURN TIME (seconds)").ReadOnly = True
        data.Columns("FIXED CALLIPER COUNT").ReadOnly = True
        data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = True
        data.Columns("ROLLING CALLIPER COUNT").ReadOnly = True

        sw.Stop() : sw = Nothing
        f1.Close() : f1.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Finds the fluid kick in one shot file from an SK-filtered copy of its signal, then refreshes
    ''' the values derived from it and rewrites the file. The start of data is not recomputed here;
    ''' the DataStart already stored in the file is the reference for the search and for the return
    ''' time.
    ''' </summary>
    Private Sub DetectFluidKickSK_SingleRow(ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFilePath As String, ByVal SelectedRowHandle As Integer,
                                            ByVal IgnoreSecondsAfterStartSK As Double, ByVal BoundarySecondsAfterStartSK As Double, ByVal PercentOfMaxSK As Double, ByVal boolWorkBackwardsSK As Boolean, ByVal strZeroCrossingTypeSK As String)

        If GridView1.IsDataRow(SelectedRowHandle) And GridView1.Columns.Count > 0 Then

            Dim ShotFileInfo As ShotFileInfo_type = Nothing
            ShotFileInfo.FileName = strCurrentFilePath

            Dim TempFileBytes() As Byte
            Dim strErrorMessage As String = ""
            TempFileBytes = modShotFile.IsValidFileNRT(ShotFileInfo.FileName, strErrorMessage)

            If TempFileBytes IsNot Nothing AndAlso TempFileBytes.Length > 0 AndAlso strErrorMessage.Length = 0 Then
                If TempFileBytes.Length > 0 And strErrorMessage.Length = 0 Then
                    modShotFile.ParseFileBytes(TempFileBytes, ShotFileInfo, True)

                    Dim SampleRate As Single = Convert.ToSingle(ShotFileInfo.ShotHeader.SampleRate) / 1000.0F

                    ' The file's sample count bounds every copy and processing call below.
                    Dim SamplePoints As Integer = ShotFileInfo.DataSamples.Length

                    ' Each working array has cstMaximumSignalPoints + 1 elements, so a file with
                    ' more samples than that would index past them. Entries beyond SamplePoints
                    ' stay zero.
                    Dim ShotDataPoints(modViewSignals.cstMaximumSignalPoints) As Double
                    Dim ShotDataGained(modViewSignals.cstMaximumSignalPoints) As Double
                    Dim ShotDataSKFiltered(modViewSignals.cstMaximumSignalPoints) As Double
                    For x As Integer = 0 To SamplePoints - 1
                        ShotDataPoints(x) = ShotFileInfo.DataSamples(x)
                    Next x
                    ' The raw samples are first rescaled against 32767. ShotDataPoints keeps this
                    ' rescaled signal while the auto gain is applied only to the copy, so the
                    ' detector receives both versions.
                    modViewSignals.ReScaleValues(32767.0, ShotDataPoints, SamplePoints)
                    Array.Copy(ShotDataPoints, 0, ShotDataGained, 0, SamplePoints)
                    modViewSignals.AutoGainSignal(32767.0, ShotDataGained, SamplePoints)
                    ' The filter reads the gained signal and fills ShotDataSKFiltered; it receives
                    ' no sample count.
                    modViewSignals.SKFilter(ShotDataGained, ShotDataSKFiltered, 32767.0)

                    ' The detector returns a sample index, which is stored as the new FluidKick.
                    ' Its search is anchored on the DataStart saved in the file by an earlier
                    ' start-marking run.
                    ShotFileInfo.AnalysisInfo.FluidKick = modDetect.DetermineFluidKickViaSKFilter(ShotDataSKFiltered, ShotFileInfo.AnalysisInfo.DataStart, SampleRate, IgnoreSecondsAfterStartSK, BoundarySecondsAfterStartSK, PercentOfMaxSK, boolWorkBackwardsSK, strZeroCrossingTypeSK,
                                                                                                  ShotDataPoints, ShotDataGained, SamplePoints)

                    ' Same rule as in MarkStart_SingleRow: kick 5000, start 200 and rate 2.0 give
                    ' 2400, and a kick at or before the start gives 0.
                    If ShotFileInfo.AnalysisInfo.FluidKick > ShotFileInfo.AnalysisInfo.DataStart Then
                        ShotFileInfo.AnalysisInfo.ReturnTime = Math.Round((ShotFileInfo.AnalysisInfo.FluidKick - ShotFileInfo.AnalysisInfo.DataStart) / SampleRate, 4)
                    Else
                        ShotFileInfo.AnalysisInfo.ReturnTime = 0.0
                    End If

                    ' Equal markers give 0; otherwise the distance is divided by the ten-spacing
                    ' span and multiplied by 10, as in MarkStart_SingleRow.
                    If ShotFileInfo.AnalysisInfo.StartTenCollarSpacing <> ShotFileInfo.AnalysisInfo.EndTenCollarSpacing Then
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = (CDbl(ShotFileInfo.AnalysisInfo.FluidKick - ShotFileInfo.AnalysisInfo.DataStart) / CDbl(Math.Abs(ShotFileInfo.AnalysisInfo.EndTenCollarSpacing - ShotFileInfo.AnalysisInfo.StartTenCollarSpacing))) * 10.0
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = Math.Round(ShotFileInfo.AnalysisInfo.FixedCalliperCount, 3)
                    Else
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = 0.0
                    End If
                    ' These depended on the previous kick, so they are zeroed until
                    ' PerformAVelCalcs runs again.
                    ShotFileInfo.AnalysisInfo.AcousticVelocityCount = 0.0
                    ShotFileInfo.AnalysisInfo.RollingCalliperCount = 0.0

                    Dim CurrentRow As DataRow = GridView1.GetDataRow(SelectedRowHandle)
                    CurrentRow.Item("FLUID KICK") = ShotFileInfo.AnalysisInfo.FluidKick
                    CurrentRow.Item("RETURN TIME (seconds)") = ShotFileInfo.AnalysisInfo.ReturnTime
                    CurrentRow.Item("FIXED CALLIPER COUNT") = ShotFileInfo.AnalysisInfo.FixedCalliperCount
                    CurrentRow.Item("ACOUSTIC VELOCITY COUNT") = ShotFileInfo.AnalysisInfo.AcousticVelocityCount
                    CurrentRow.Item("ROLLING CALLIPER COUNT") = ShotFileInfo.AnalysisInfo.RollingCalliperCount

                End If

                ' The file is rebuilt with the new AnalysisInfo and overwritten. On failure the
                ' grid row already shows the new kick.
                Try
                    TempFileBytes = modBinaryFunctions.CreateBinaryFileBytesNRT(ShotFileInfo.DeviceInfo, ShotFileInfo.Coefficients, ShotFileInfo.ShotHeader,
                                                                                ShotFileInfo.JustShotDataBytes, ShotFileInfo.DataSamples, True,
                                                                                ShotFileInfo.AnalysisInfo, True, ShotFileInfo.CalliperPoints)
                    My.Computer.FileSystem.WriteAllBytes(ShotFileInfo.FileName, TempFileBytes, False)
                Catch ex As Exception
                    strErrorMessage = String.Format("Unable to update file ({0})!", ShotFileInfo.FileName) & vbCrLf & vbCrLf & ex.Message
                    XtraMessageBox.Show(strErrorMessage, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                XtraMessageBox.Show(strErrorMessage, String.Format("{0} - Problem opening data file!", ShotFileInfo.FileName),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the auto-gain kick detection over every selected row, in the same pattern as
    ''' DetectFluidKicksSK. It adds the peak multiple, significant peak percent and look-ahead
    ''' settings, which go unchanged to each row.
    ''' </summary>
    Friend Sub DetectFluidKicksAG(ByVal f As dxfrmStartup, ByRef data As DataTable, ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFolderPath As String,
                                  ByVal IgnoreSecondsAfterStartAG As Double, ByVal BoundarySecondsAfterStartAG As Double, ByVal PercentOfMaxAG As Double, ByVal boolWorkBackwardsAG As Boolean, ByVal strZeroCrossingTypeAG As String,
                                  ByVal PeakMultipleAG As Short, ByVal SignificantPeakPercentAG As Double, ByVal LookAheadSecondsAG As Double)
        Dim RowCount As UInt16 = 0
        For x As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x)
                If CurrentRow.Item("SELECTED") = True Then RowCount += 1US
            End If
        Next x

        If RowCount = 0US Then
            XtraMessageBox.Show("There are no Shots that are SELECTED!", "Detect and Mark Fluid Kicks", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim f1 As New dxfrmProgress
        f1.sbtnAbort.Visible = True
        f1.picWait.Image = My.Resources.wormcogs
        f1.lcProgressMessage.Text = "Detecting Fluid Kicks..."
        f1.lcSubMessage.Text = ""
        f1.pbcShowProgress.Properties.Minimum = 0
        f1.pbcShowProgress.Properties.Maximum = CInt(RowCount)
        f1.pbcShowProgress.Position = 0
        Application.DoEvents()
        f1.Show(f)
        f1.Refresh()
        Application.DoEvents()

        Dim sw As New Stopwatch
        With sw : .Reset() : .Start() : End With

        ' Unlocked for the batch because the worker writes the kick and every value derived from
        ' it.
        data.Columns("FLUID KICK").ReadOnly = False
        data.Columns("RETURN TIME (seconds)").ReadOnly = False
        data.Columns("FIXED CALLIPER COUNT").ReadOnly = False
        data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = False
        data.Columns("ROLLING CALLIPER COUNT").ReadOnly = False

        Dim CurrentPass As UInt16 = 0US

        For x1 As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x1) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x1)
                If CurrentRow.Item("SELECTED") = True Then
                    DetectFluidKickAG_SingleRow(GridView1, strCurrentFolderPath & CurrentRow.Item("FILE NAME"), x1,
                                                IgnoreSecondsAfterStartAG, BoundarySecondsAfterStartAG, PercentOfMaxAG, boolWorkBackwardsAG, strZeroCrossingTypeAG,
                                                PeakMultipleAG, SignificantPeakPercentAG, LookAheadSecondsAG)
                    CurrentPass += 1US
                    f1.lcProgressMessage.Text = String.Format("Processing [FLUID KICKS]: {0}... {1:###,##0} of {2:###,##0}", CurrentRow.Item("DATE - TIME"), CurrentPass, RowCount)
                    f1.lcSubMessage.Text = String.Format("Elapsed time: {0:###,##0} second(s)", sw.ElapsedMilliseconds \ 1000)
                    f1.pbcShowProgress.Position = CInt(CurrentPass)
                    Application.DoEvents()
                    ' Checked after each file, so an abort still leaves that file fully written.
                    If f1.boolAbort Then Exit For
                End If
            End If
        Next x1

        ' Relocked after a normal finish or an abort.
        data.Columns("FLUID KICK").ReadOnly = True
        data.Columns("RETURN TIME (seconds)").ReadOnly = True
        data.Columns("FIXED CALLIPER COUNT").ReadOnly = True
        data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = True
        data.Columns("ROLLING CALLIPER COUNT").ReadOnly = True

        sw.Stop() : sw = Nothing
        f1.Close() : f1.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Finds the fluid kick in one shot file from its auto-gained signal, without the SK filter,
    ''' then refreshes the derived values and rewrites the file. As in the SK path, the DataStart
    ''' stored in the file is the reference point.
    ''' </summary>
    Private Sub DetectFluidKickAG_SingleRow(ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFilePath As String, ByVal SelectedRowHandle As Integer,
                                            ByVal IgnoreSecondsAfterStartAG As Double, ByVal BoundarySecondsAfterStartAG As Double, ByVal PercentOfMaxAG As Double, ByVal boolWorkBackwardsAG As Boolean, ByVal strZeroCrossingTypeAG As String,
                                            ByVal PeakMultipleAG As Short, ByVal SignificantPeakPercentAG As Double, ByVal LookAheadSecondsAG As Double)

        If GridView1.IsDataRow(SelectedRowHandle) And GridView1.Columns.Count > 0 Then

            Dim ShotFileInfo As ShotFileInfo_type = Nothing
            ShotFileInfo.FileName = strCurrentFilePath

            Dim TempFileBytes() As Byte
            Dim strErrorMessage As String = ""
            TempFileBytes = modShotFile.IsValidFileNRT(ShotFileInfo.FileName, strErrorMessage)

            If TempFileBytes IsNot Nothing AndAlso TempFileBytes.Length > 0 AndAlso strErrorMessage.Length = 0 Then
                If TempFileBytes.Length > 0 And strErrorMessage.Length = 0 Then
                    modShotFile.ParseFileBytes(TempFileBytes, ShotFileInfo, True)

                    Dim SampleRate As Single = Convert.ToSingle(ShotFileInfo.ShotHeader.SampleRate) / 1000.0F

                    ' Bounds the copy and the processing calls; a file longer than
                    ' cstMaximumSignalPoints + 1 samples would overrun the arrays below.
                    Dim SamplePoints As Integer = ShotFileInfo.DataSamples.Length

                    Dim ShotDataPoints(modViewSignals.cstMaximumSignalPoints) As Double
                    Dim ShotDataGained(modViewSignals.cstMaximumSignalPoints) As Double
                    For x As Integer = 0 To SamplePoints - 1
                        ShotDataPoints(x) = ShotFileInfo.DataSamples(x)
                    Next x
                    ' The rescaled signal is kept in ShotDataPoints, and only the copy in
                    ' ShotDataGained is auto-gained, so the detector sees both.
                    modViewSignals.ReScaleValues(32767.0, ShotDataPoints, SamplePoints)
                    Array.Copy(ShotDataPoints, 0, ShotDataGained, 0, SamplePoints)
                    modViewSignals.AutoGainSignal(32767.0, ShotDataGained, SamplePoints)

                    ' Besides both signals, the detector takes the peak multiple, significant peak
                    ' percent and look-ahead time; its result becomes the new FluidKick sample
                    ' index.
                    ShotFileInfo.AnalysisInfo.FluidKick = modDetect.DetermineFluidKickViaAutogainedData(ShotFileInfo.AnalysisInfo.DataStart, SampleRate, IgnoreSecondsAfterStartAG, BoundarySecondsAfterStartAG, PercentOfMaxAG, boolWorkBackwardsAG, strZeroCrossingTypeAG,
                                                                                                        ShotDataPoints, ShotDataGained, SamplePoints,
                                                                                                        PeakMultipleAG, SignificantPeakPercentAG, LookAheadSecondsAG)

                    ' The return time is the sample gap divided by the rate, rounded to four
                    ' decimals, and 0 unless the kick lies after the start.
                    If ShotFileInfo.AnalysisInfo.FluidKick > ShotFileInfo.AnalysisInfo.DataStart Then
                        ShotFileInfo.AnalysisInfo.ReturnTime = Math.Round((ShotFileInfo.AnalysisInfo.FluidKick - ShotFileInfo.AnalysisInfo.DataStart) / SampleRate, 4)
                    Else
                        ShotFileInfo.AnalysisInfo.ReturnTime = 0.0
                    End If

                    ' Equal markers avoid a divide by zero by giving 0.
                    If ShotFileInfo.AnalysisInfo.StartTenCollarSpacing <> ShotFileInfo.AnalysisInfo.EndTenCollarSpacing Then
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = (CDbl(ShotFileInfo.AnalysisInfo.FluidKick - ShotFileInfo.AnalysisInfo.DataStart) / CDbl(Math.Abs(ShotFileInfo.AnalysisInfo.EndTenCollarSpacing - ShotFileInfo.AnalysisInfo.StartTenCollarSpacing))) * 10.0
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = Math.Round(ShotFileInfo.AnalysisInfo.FixedCalliperCount, 3)
                    Else
                        ShotFileInfo.AnalysisInfo.FixedCalliperCount = 0.0
                    End If
                    ' Cleared because they were based on the old kick.
                    ShotFileInfo.AnalysisInfo.AcousticVelocityCount = 0.0
                    ShotFileInfo.AnalysisInfo.RollingCalliperCount = 0.0

                    Dim CurrentRow As DataRow = GridView1.GetDataRow(SelectedRowHandle)
                    CurrentRow.Item("FLUID KICK") = ShotFileInfo.AnalysisInfo.FluidKick
                    CurrentRow.Item("RETURN TIME (seconds)") = ShotFileInfo.AnalysisInfo.ReturnTime
                    CurrentRow.Item("FIXED CALLIPER COUNT") = ShotFileInfo.AnalysisInfo.FixedCalliperCount
                    CurrentRow.Item("ACOUSTIC VELOCITY COUNT") = ShotFileInfo.AnalysisInfo.AcousticVelocityCount
                    CurrentRow.Item("ROLLING CALLIPER COUNT") = ShotFileInfo.AnalysisInfo.RollingCalliperCount

                End If

                ' The rebuilt image replaces the file. A failure is reported and the batch
                ' continues.
                Try
                    TempFileBytes = modBinaryFunctions.CreateBinaryFileBytesNRT(ShotFileInfo.DeviceInfo, ShotFileInfo.Coefficients, ShotFileInfo.ShotHeader,
                                                                                ShotFileInfo.JustShotDataBytes, ShotFileInfo.DataSamples, True,
                                                                                ShotFileInfo.AnalysisInfo, True, ShotFileInfo.CalliperPoints)
                    My.Computer.FileSystem.WriteAllBytes(ShotFileInfo.FileName, TempFileBytes, False)
                Catch ex As Exception
                    strErrorMessage = String.Format("Unable to update file ({0})!", ShotFileInfo.FileName) & vbCrLf & vbCrLf & ex.Message
                    XtraMessageBox.Show(strErrorMessage, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                XtraMessageBox.Show(strErrorMessage, String.Format("{0} - Problem opening data file!", ShotFileInfo.FileName),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Computes the acoustic velocity count for every selected row, in the same pattern as the
    ''' other drivers. It unlocks only ACOUSTIC VELOCITY COUNT, because that is the only grid column
    ''' its worker writes. The gas, temperature and pressure settings pass unchanged to each row.
    ''' </summary>
    Friend Sub PerformAVelCalcs(ByVal f As dxfrmStartup, ByRef data As DataTable, ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFolderPath As String,
                                ByVal AtmosphericPressure As Double, ByVal TempGradientImperial As Double, ByVal GasSpecificGravity As Double, ByVal CriticalTemperature As Double, ByVal CriticalPressure As Double, ByVal AverageJointLength As Double, ByVal WellheadTemperature As Double, ByVal ManuallyEnteredPressureOverride As Boolean)
        Dim RowCount As UInt16 = 0
        For x As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x)
                If CurrentRow.Item("SELECTED") = True Then RowCount += 1US
            End If
        Next x

        If RowCount = 0US Then
            XtraMessageBox.Show("There are no Shots that are SELECTED!", "Acoustic Velocity Count Calculations", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim f1 As New dxfrmProgress
        f1.sbtnAbort.Visible = True
        f1.picWait.Image = My.Resources.wormcogs
        f1.lcProgressMessage.Text = "Performing Acoustic Velocity Count Calculations..."
        f1.lcSubMessage.Text = ""
        f1.pbcShowProgress.Properties.Minimum = 0
        f1.pbcShowProgress.Properties.Maximum = CInt(RowCount)
        f1.pbcShowProgress.Position = 0
        Application.DoEvents()
        f1.Show(f)
        f1.Refresh()
        Application.DoEvents()

        Dim sw As New Stopwatch
        With sw : .Reset() : .Start() : End With

        ' Only this column changes in the grid, although each file is still rewritten.
        data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = False

        Dim CurrentPass As UInt16 = 0US

        For x1 As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x1) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x1)
                If CurrentRow.Item("SELECTED") = True Then
                    PerformAVelCalc_SingleRow(GridView1, strCurrentFolderPath & CurrentRow.Item("FILE NAME"), x1,
                                              AtmosphericPressure, TempGradientImperial, GasSpecificGravity, CriticalTemperature, CriticalPressure, AverageJointLength, WellheadTemperature, ManuallyEnteredPressureOverride)
                    CurrentPass += 1US
                    f1.lcProgressMessage.Text = String.Format("Processing [Acoustic Velocity Counts]: {0}... {1:###,##0} of {2:###,##0}", CurrentRow.Item("DATE - TIME"), CurrentPass, RowCount)
                    f1.lcSubMessage.Text = String.Format("Elapsed time: {0:###,##0} second(s)", sw.ElapsedMilliseconds \ 1000)
                    f1.pbcShowProgress.Position = CInt(CurrentPass)
                    Application.DoEvents()
                    ' Abort is checked after each file has been saved.
                    If f1.boolAbort Then Exit For
                End If
            End If
        Next x1

        data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = True

        sw.Stop() : sw = Nothing
        f1.Close() : f1.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Turns the return time saved in one shot file into a depth through MainCalcAVel, then divides
    ''' by the average joint length to get the count. When the file has no return time, or the depth
    ''' calculation gives no result, the count is 0.
    ''' </summary>
    Private Sub PerformAVelCalc_SingleRow(ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFilePath As String, ByVal SelectedRowHandle As Integer,
                                          ByVal AtmosphericPressure As Double, ByVal TempGradientImperial As Double, ByVal GasSpecificGravity As Double, ByVal CriticalTemperature As Double, ByVal CriticalPressure As Double, ByVal AverageJointLength As Double, ByVal WellheadTemperature As Double, ByVal ManuallyEnteredPressureOverride As Boolean)

        If GridView1.IsDataRow(SelectedRowHandle) And GridView1.Columns.Count > 0 Then

            Dim ShotFileInfo As ShotFileInfo_type = Nothing
            ShotFileInfo.FileName = strCurrentFilePath

            Dim TempFileBytes() As Byte
            Dim strErrorMessage As String = ""
            TempFileBytes = modShotFile.IsValidFileNRT(ShotFileInfo.FileName, strErrorMessage)

            If TempFileBytes IsNot Nothing AndAlso TempFileBytes.Length > 0 AndAlso strErrorMessage.Length = 0 Then
                If TempFileBytes.Length > 0 And strErrorMessage.Length = 0 Then
                    modShotFile.ParseFileBytes(TempFileBytes, ShotFileInfo, True)

                    Dim TempPressure As Double
                    If ManuallyEnteredPressureOverride Then
                        ' The manual pressure is used only when the override is on and the stored
                        ' value is above 0. A zero or negative entry falls back to the Pressure
                        ' read from the file. Either value is rounded to two decimals before use.
                        If ShotFileInfo.AnalysisInfo.ManuallyEnteredPressure > 0.0 Then
                            TempPressure = Math.Round(ShotFileInfo.AnalysisInfo.ManuallyEnteredPressure, 2)
                        Else
                            TempPressure = Math.Round(ShotFileInfo.Pressure, 2)
                        End If
                    Else
                        TempPressure = Math.Round(ShotFileInfo.Pressure, 2)
                    End If

                    ' Half of the stored return time is passed on as the travel time. A return
                    ' time of 1.2 gives 0.6.
                    Dim TravelTime As Double = ShotFileInfo.AnalysisInfo.ReturnTime / 2.0

                    Dim CalculatedDepth As Single = 0.0F

                    ' A return time of 0, the value stored when no kick lies after the start,
                    ' skips the calculation.
                    If TravelTime > 0.0 Then
                        CalculatedDepth = modCalcs.MainCalcAVel(AtmosphericPressure, WellheadTemperature, TempPressure, TempGradientImperial, GasSpecificGravity, CriticalPressure, CriticalTemperature, TravelTime)
                        ' A result of exactly -999 is treated as no result and gives a count of 0.
                        Select Case CalculatedDepth
                            Case -999.0F
                                ShotFileInfo.AnalysisInfo.AcousticVelocityCount = 0.0
                            Case Else
                                ' Depth divided by joint length, rounded to four decimals. For
                                ' example, 3000 and 30 give 100. This is floating-point division,
                                ' so a joint length of 0 gives infinity rather than an exception.
                                ShotFileInfo.AnalysisInfo.AcousticVelocityCount = CalculatedDepth / AverageJointLength
                                ShotFileInfo.AnalysisInfo.AcousticVelocityCount = Math.Round(ShotFileInfo.AnalysisInfo.AcousticVelocityCount, 4)
                        End Select
                    Else
                        ShotFileInfo.AnalysisInfo.AcousticVelocityCount = 0.0
                    End If

                    Dim CurrentRow As DataRow = GridView1.GetDataRow(SelectedRowHandle)
                    ' Only the count is copied to the grid; the pressure chosen above is not
                    ' written to the row.
                    CurrentRow.Item("ACOUSTIC VELOCITY COUNT") = ShotFileInfo.AnalysisInfo.AcousticVelocityCount

                End If

                ' The whole file is rebuilt and overwritten, with the new count carried in
                ' AnalysisInfo.
                Try
                    TempFileBytes = modBinaryFunctions.CreateBinaryFileBytesNRT(ShotFileInfo.DeviceInfo, ShotFileInfo.Coefficients, ShotFileInfo.ShotHeader,
                                                                                ShotFileInfo.JustShotDataBytes, ShotFileInfo.DataSamples, True,
                                                                                ShotFileInfo.AnalysisInfo, True, ShotFileInfo.CalliperPoints)
                    My.Computer.FileSystem.WriteAllBytes(ShotFileInfo.FileName, TempFileBytes, False)
                Catch ex As Exception
                    strErrorMessage = String.Format("Unable to update file ({0})!", ShotFileInfo.FileName) & vbCrLf & vbCrLf & ex.Message
                    XtraMessageBox.Show(strErrorMessage, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                XtraMessageBox.Show(strErrorMessage, String.Format("{0} - Problem opening data file!", ShotFileInfo.FileName),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes the same UWI and well name into every selected shot file and its grid row, in the
    ''' same pattern as the other drivers, with only the U.W.I. and WELL NAME columns unlocked.
    ''' </summary>
    Friend Sub ChangeWellNamesAndUWI(ByVal f As dxfrmStartup, ByRef data As DataTable, ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFolderPath As String,
                                     strUWI As String, strWellName As String)
        Dim RowCount As UInt16 = 0
        For x As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x)
                If CurrentRow.Item("SELECTED") = True Then RowCount += 1US
            End If
        Next x

        If RowCount = 0US Then
            XtraMessageBox.Show("There are no Shots that are SELECTED!", "Change Well Names and UWI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim f1 As New dxfrmProgress
        f1.sbtnAbort.Visible = True
        f1.picWait.Image = My.Resources.wormcogs
        f1.lcProgressMessage.Text = "Changing Well Names and UWI..."
        f1.lcSubMessage.Text = ""
        f1.pbcShowProgress.Properties.Minimum = 0
        f1.pbcShowProgress.Properties.Maximum = CInt(RowCount)
        f1.pbcShowProgress.Position = 0
        Application.DoEvents()
        f1.Show(f)
        f1.Refresh()
        Application.DoEvents()

        Dim sw As New Stopwatch
        With sw : .Reset() : .Start() : End With

        ' These two columns are read-only outside this batch.
        data.Columns("U.W.I.").ReadOnly = False
        data.Columns("WELL NAME").ReadOnly = False

        Dim CurrentPass As UInt16 = 0US

        For x1 As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(x1) Then
                Dim CurrentRow As DataRow = GridView1.GetDataRow(x1)
                If CurrentRow.Item("SELECTED") = True Then
                    ChangeWellNamesAndUWI_SingleRow(GridView1, strCurrentFolderPath & CurrentRow.Item("FILE NAME"), x1, strUWI, strWellName)
                    CurrentPass += 1US
                    f1.lcProgressMessage.Text = String.Format("Processing [Well Names and UWI]: {0}... {1:###,##0} of {2:###,##0}", CurrentRow.Item("DATE - TIME"), CurrentPass, RowCount)
                    f1.lcSubMessage.Text = String.Format("Elapsed time: {0:###,##0} second(s)", sw.ElapsedMilliseconds \ 1000)
                    f1.pbcShowProgress.Position = CInt(CurrentPass)
                    Application.DoEvents()
                    ' Files already processed keep the new names when the batch is aborted.
                    If f1.boolAbort Then Exit For
                End If
            End If
        Next x1

        data.Columns("U.W.I.").ReadOnly = True
        data.Columns("WELL NAME").ReadOnly = True

        sw.Stop() : sw = Nothing
        f1.Close() : f1.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Replaces the well UWI and name in one file's header, shows them in the grid row and rewrites
    ''' the file. The signal, coefficients and analysis values are passed back to the rebuild as
    ''' they were parsed.
    ''' </summary>
    Private Sub ChangeWellNamesAndUWI_SingleRow(ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFilePath As String, ByVal SelectedRowHandle As Integer,
                                                strUWI As String, strWellName As String)

        If GridView1.IsDataRow(SelectedRowHandle) And GridView1.Columns.Count > 0 Then

            Dim ShotFileInfo As ShotFileInfo_type = Nothing
            ShotFileInfo.FileName = strCurrentFilePath

            Dim TempFileBytes() As Byte
            Dim strErrorMessage As String = ""
            TempFileBytes = modShotFile.IsValidFileNRT(ShotFileInfo.FileName, strErrorMessage)

            If TempFileBytes IsNot Nothing AndAlso TempFileBytes.Length > 0 AndAlso strErrorMessage.Length = 0 Then
                If TempFileBytes.Length > 0 And strErrorMessage.Length = 0 Then
                    modShotFile.ParseFileBytes(TempFileBytes, ShotFileInfo, True)

                    ' Every selected file receives the same two strings, whatever values it held
                    ' before.
                    ShotFileInfo.ShotHeader.Well.UWI = strUWI
                    ShotFileInfo.ShotHeader.Well.Name = strWellName
                    Dim CurrentRow As DataRow = GridView1.GetDataRow(SelectedRowHandle)
                    CurrentRow.Item("U.W.I.") = strUWI
                    CurrentRow.Item("WELL NAME") = strWellName

                End If

                Try
                    ' The header carrying the new names is written back in full, replacing the
                    ' file.
                    TempFileBytes = modBinaryFunctions.CreateBinaryFileBytesNRT(ShotFileInfo.DeviceInfo, ShotFileInfo.Coefficients, ShotFileInfo.ShotHeader,
                                                                                ShotFileInfo.JustShotDataBytes, ShotFileInfo.DataSamples, True,
                                                                                ShotFileInfo.AnalysisInfo, True, ShotFileInfo.CalliperPoints)
                    My.Computer.FileSystem.WriteAllBytes(ShotFileInfo.FileName, TempFileBytes, False)
                Catch ex As Exception
                    strErrorMessage = String.Format("Unable to update file ({0})!", ShotFileInfo.FileName) & vbCrLf & vbCrLf & ex.Message
                    XtraMessageBox.Show(strErrorMessage, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                XtraMessageBox.Show(strErrorMessage, String.Format("{0} - Problem opening data file!", ShotFileInfo.FileName),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Pairs the time of a shot with its pressure before and after smoothing, keeping both values
    ''' side by side.
    ''' </summary>
    Friend Structure PressureSmoothingStructure

        Public ShotDateTime As DateTime
        Public OriginalPressure As Double
        Public SmoothedPressure As Double

    End Structure

End Module
