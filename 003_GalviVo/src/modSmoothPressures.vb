' Lets the user choose a pressure group, collects the selected grid rows, passes them to a
' smoothing dialog, then writes each smoothed value into the grid's MANUALLY ENTERED PRESSURE cell
' and into the matching shot file on disk. DoPressureSmoothing drives the whole flow and calls
' DoPressureSmoothing_SingleRow once per selected shot. That routine reads, checks and parses the
' file through IsValidFileNRT and ParseFileBytes, then rebuilds and overwrites it. The grid layout
' is saved to a memory stream before the grid is re-sorted by date, and RestoreLayout brings it
' back on both the cancel path and the finished path.
Imports DevExpress.XtraEditors

Module modSmoothPressures

#Region "Data Structure"
    ''' <summary>
    ''' One selected shot as passed to and back from the smoothing dialog. GridRow is the row handle
    ''' used later to reach the data row and its file, CurrentValue is the pressure for the chosen
    ''' group, and SmoothedValue is filled in by CopyValuesBack.
    ''' </summary>
    Friend Structure structPressureSmoothing
        Public GridRow As Integer
        Public ShotDateTime As DateTime
        Public GaugePressure As Double
        Public ManuallyEnteredPressure As Double
        Public CurrentValue As Double
        Public SmoothedValue As Double
        Public WayPoint As Boolean
    End Structure
#End Region

#Region "Do Pressure Smoothing"
    ''' <summary>
    ''' strCurrentFolderPath is joined directly to each row's FILE NAME, so it needs its trailing
    ''' separator.
    ''' </summary>
    Friend Sub DoPressureSmoothing(ByVal f As dxfrmStartup, ByRef data As DataTable, ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFolderPath As String)
        'What kind of pressure group
        Dim dlgWhichGroup As New dxfrmWhichPressure
        Dim dlgResult As DialogResult = dlgWhichGroup.ShowDialog(f)
        ' The choice is read before the dialog is disposed. Any value other than AMALGAMATED is
        ' used directly as a column name in the rows below.
        Dim strGroupToProcess As String = dlgWhichGroup.rgPressureType.EditValue.ToString.ToUpper
        dlgWhichGroup.Close()
        dlgWhichGroup.Dispose()
        GC.Collect()
        If dlgResult = DialogResult.Cancel Then Exit Sub

        Dim intSelectedShotCount As UShort = 0

        'Find first selected shot date
        Dim dtFirstShotDateTime As DateTime = Now

        'Also determine how many shots have been selected so far...
        Dim intSelectedRecordsWithNonZeroPressure As UShort = 0

        ' This first pass counts the selected rows and the selected rows with a positive pressure
        ' in the chosen group. It also tracks the earliest DATE - TIME, which is passed to the
        ' smoothing dialog.
        For iCntr As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(iCntr) Then
                Dim r As DataRow = GridView1.GetDataRow(iCntr)
                If r("SELECTED") = True Then
                    intSelectedShotCount += 1

                    'Determine if there is a viable pressure or not
                    Select Case strGroupToProcess
                        Case "AMALGAMATED"
                            ' For AMALGAMATED, a row counts when either the gauge pressure or the
                            ' manually entered pressure is positive.
                            If r("PRESSURE (kPag)") > 0 Or r("MANUALLY ENTERED PRESSURE") > 0 Then
                                intSelectedRecordsWithNonZeroPressure += 1
                            End If
                        Case Else
                            If r(strGroupToProcess) > 0 Then
                                intSelectedRecordsWithNonZeroPressure += 1
                            End If
                    End Select

                    ' The first selected row seeds the minimum, so the initial value of Now is
                    ' replaced whenever any row is selected.
                    If intSelectedShotCount = 1 Then
                        dtFirstShotDateTime = r("DATE - TIME")
                    Else
                        If r("DATE - TIME") < dtFirstShotDateTime Then
                            dtFirstShotDateTime = r("DATE - TIME")
                        End If
                    End If
                End If
            End If
        Next iCntr

        'We must be able to select at least 3 points to define a curve
        If intSelectedRecordsWithNonZeroPressure < 3 Then
            ' Only rows with a positive pressure count toward the three. Selected rows with zero
            ' pressure still go into the array below, because it is sized from
            ' intSelectedShotCount.
            XtraMessageBox.Show("Please SELECT at least 3 (non-Zero Pressure value) Shots to be compensated!", "Pressure Compensation for Temperature", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        'Save current layout just in case we need to bail out of this to restore shot status
        Dim gridStream As IO.MemoryStream = New System.IO.MemoryStream()
        ' The layout is captured before sorting. Resetting Position to 0 lets
        ' RestoreLayoutFromStream read it from the start.
        f.GridControl1.MainView.SaveLayoutToStream(gridStream)
        gridStream.Position = 0

        With GridView1
            'Sort by date-time
            .BeginDataUpdate()
            Try
                ' With an ascending date sort, the second pass walks the rows in time order, so
                ' OneStruct is ordered by time. The handles stored in GridRow are taken under this
                ' sort and are used for the writes before the layout is restored.
                .ClearSorting()
                .Columns("DATE - TIME").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            Finally
                .EndDataUpdate()
                .RefreshData()
            End Try

        End With

        'Put all the data into a data structure for easy manipulation
        Dim OneStruct(intSelectedShotCount - 1) As structPressureSmoothing

        'Put all selected shots into the structure
        Dim iArrayCntr As UInt16 = 0
        ' This pass selects exactly the rows the first pass counted, so iArrayCntr stays within
        ' the bounds of OneStruct.
        For iCntr As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(iCntr) Then
                Dim r As DataRow = GridView1.GetDataRow(iCntr)
                If r("SELECTED") = True Then
                    With OneStruct(iArrayCntr)
                        .GridRow = iCntr
                        .ShotDateTime = r("DATE - TIME")
                        .GaugePressure = r("PRESSURE (kPag)")
                        .ManuallyEnteredPressure = r("MANUALLY ENTERED PRESSURE")
                        Select Case strGroupToProcess
                            Case "AMALGAMATED"
                                ' A positive manual pressure takes precedence. For example, gauge
                                ' 850 with manual 0 gives 850, while gauge 850 with manual 820
                                ' gives 820.
                                If .ManuallyEnteredPressure > 0 Then
                                    .CurrentValue = .ManuallyEnteredPressure
                                Else
                                    .CurrentValue = .GaugePressure
                                End If
                            Case Else
                                .CurrentValue = r(strGroupToProcess)
                        End Select

                        .WayPoint = True
                    End With
                    iArrayCntr += 1
                End If
            End If
        Next iCntr

        'Get the rows's values into variables
        Dim OneRow As DataRow = GridView1.GetDataRow(OneStruct(0).GridRow)
        ' These values come from the earliest selected shot, which is first after the sort, and
        ' are only passed to the dialog.
        Dim strUWI As String = OneRow("U.W.I.")
        Dim strWellName As String = OneRow("WELL NAME")

        'Do smoothing
        Dim dlgSmooth As New dxfrmPressureSmoothing(f, GridView1, data, dtFirstShotDateTime, intSelectedShotCount, strUWI, strWellName, strGroupToProcess)

        dlgSmooth.InitValues(OneStruct)
        dlgSmooth.UpdatePlot()
        dlgResult = dlgSmooth.ShowDialog(f)

        If dlgResult <> DialogResult.Cancel Then
            ' SmoothedValue is filled only when the dialog is not cancelled, and this happens
            ' before the dialog is disposed.
            dlgSmooth.CopyValuesBack(OneStruct)
        End If
        dlgSmooth.Close()
        dlgSmooth.Dispose()
        GC.Collect()

        ' On cancel, neither the files nor the grid values have been touched; only the sorting is
        ' undone.
        If dlgResult = DialogResult.Cancel Then
            'Restore the original layout as after we did the sorting things got messed up.
            RestoreLayout(f, gridStream)
            gridStream.Dispose()
            GC.Collect()
            Exit Sub
        End If

        'Start saving the smoothed pressures back into the NRT files
        Dim dlgProgress As New dxfrmProgress
        dlgProgress.sbtnAbort.Visible = True
        dlgProgress.picWait.Image = My.Resources.wormcogs
        dlgProgress.lcProgressMessage.Text = "Smoothing pressure data..."
        dlgProgress.lcSubMessage.Text = ""   'Initial
        dlgProgress.pbcShowProgress.Properties.Minimum = 0
        ' The maximum equals the selected count, so setting the position to iCntr + 1 reaches full
        ' on the last shot.
        dlgProgress.pbcShowProgress.Properties.Maximum = intSelectedShotCount
        dlgProgress.pbcShowProgress.Position = 0
        Application.DoEvents()
        dlgProgress.Show(f)
        dlgProgress.Refresh()
        Application.DoEvents()

        Dim sw As New System.Diagnostics.Stopwatch
        With sw
            .Reset()
            .Start()

            ' The column is unlocked only for the write loop, so DoPressureSmoothing_SingleRow can
            ' assign it. It is locked again afterwards.
            data.Columns("MANUALLY ENTERED PRESSURE").ReadOnly = False

            'Read the file, update the smoothed pressure then save it back.
            Dim r As DataRow
            For iCntr As Integer = 0 To OneStruct.Length - 1
                r = GridView1.GetDataRow(OneStruct(iCntr).GridRow)
                ' Each shot is rewritten using its stored handle and its SmoothedValue, in time
                ' order.
                DoPressureSmoothing_SingleRow(GridView1, strCurrentFolderPath & r("FILE NAME"), OneStruct(iCntr).GridRow, OneStruct(iCntr).SmoothedValue)

                'Update progress
                dlgProgress.lcProgressMessage.Text = String.Format("Processing: {0}... {1:###,##0} of {2:###,##0}", r("DATE - TIME"), iCntr + 1, intSelectedShotCount)
                dlgProgress.lcSubMessage.Text = String.Format("Elapsed time: {0:###,##0} second(s)", .ElapsedMilliseconds \ 1000)
                dlgProgress.pbcShowProgress.Position = iCntr + 1
                Application.DoEvents()
                ' Abort is checked after each shot, so files already written keep their new values
                ' and the remaining shots keep their old ones.
                If dlgProgress.boolAbort Then Exit For
            Next iCntr

            data.Columns("MANUALLY ENTERED PRESSURE").ReadOnly = True

        End With
        sw.Stop()
        sw = Nothing

        'Restore the original layout as after we did the sorting things got messed up.
        RestoreLayout(f, gridStream)
        gridStream.Dispose()
        dlgProgress.Close()
        dlgProgress.Dispose()
        GC.Collect()


    End Sub

    ''' <summary>
    ''' Parses one shot file with data samples included, so the waveform bytes are available for the
    ''' rebuild. It then sets the file's manually entered pressure to the smoothed value, updates
    ''' the grid cell, and regenerates the whole file through CreateBinaryFileBytesNRT.
    ''' </summary>
    Private Sub DoPressureSmoothing_SingleRow(ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strCurrentFilePath As String, ByVal SelectedRowHandle As Integer, ByVal SmoothedValue As Double)
        'This function assumes the the file exists - it does no testing to see if that file exists
        If GridView1.IsDataRow(SelectedRowHandle) And GridView1.Columns.Count > 0 Then
            Dim strErrorMessage As String = ""
            Dim OneFileInfo As New ShotFileInfo_type
            Dim SelectedFileNRT() As Byte
            OneFileInfo.FileName = strCurrentFilePath
            SelectedFileNRT = IsValidFileNRT(OneFileInfo.FileName, strErrorMessage)
            ' On any failure, IsValidFileNRT returns an empty array and sets a message. In that
            ' case the message is shown and the file is left as it was.
            If SelectedFileNRT IsNot Nothing AndAlso SelectedFileNRT.Length > 0 AndAlso strErrorMessage.Length = 0 Then
                If SelectedFileNRT.Length > 0 And strErrorMessage.Length = 0 Then
                    'Call the subroutine to parse the file into the data structure
                    ParseFileBytes(SelectedFileNRT, OneFileInfo, True)

                    'Update the analysis info with the smoothed value
                    OneFileInfo.AnalysisInfo.ManuallyEnteredPressure = SmoothedValue

                    '=========================================
                    'Find the row in the grid
                    Dim foundRow As DataRow = GridView1.GetDataRow(SelectedRowHandle)
                    'Alter the contents of the record
                    'Now update the grid
                    foundRow("MANUALLY ENTERED PRESSURE") = SmoothedValue
                    '=========================================

                End If


                'Update the disk file
                Try
                    ' The file is rebuilt from the parsed parts, with the changed AnalysisInfo.
                    ' Passing False to WriteAllBytes overwrites the file instead of appending to
                    ' it.
                    SelectedFileNRT = CreateBinaryFileBytesNRT(OneFileInfo.DeviceInfo, OneFileInfo.Coefficients, _
                                                               OneFileInfo.ShotHeader, OneFileInfo.JustShotDataBytes, _
                                                               OneFileInfo.DataSamples, True, _
                                                               OneFileInfo.AnalysisInfo, True, _
                                                               OneFileInfo.CalliperPoints)
                    My.Computer.FileSystem.WriteAllBytes(OneFileInfo.FileName, SelectedFileNRT, False)
                Catch ex As Exception
                    ' A write failure is reported for this file only, and the caller moves on to
                    ' the next shot. By then the grid cell has already been changed.
                    strErrorMessage = String.Format("Unable to update file ({0})!", OneFileInfo.FileName) & vbNewLine & vbNewLine & ex.Message
                    XtraMessageBox.Show(strErrorMessage, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                XtraMessageBox.Show(strErrorMessage, String.Format("{0} - Problem opening data file!", OneFileInfo.FileName), _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

    Private Sub RestoreLayout(ByVal f As dxfrmStartup, ByVal stream As IO.MemoryStream)
        ' ForceInitialize makes sure the grid's view exists before the saved layout is read back
        ' from the stream.
        f.GridControl1.ForceInitialize()
        f.GridControl1.MainView.RestoreLayoutFromStream(stream)
    End Sub
#End Region

End Module
