Imports System.Windows.Forms

''' <summary>
''' The batch fluid-kick window and the graphs, opened from the main window on a folder of shots
''' (StartupTests.FolderWithShots: b.nrt without markers, then a.nrt 20 hours later).
''' </summary>
Public Class BatchKicksAndGraphTests

    ''' <summary>
    ''' Runs Act once on the first modal window of type T, as a user would act on it: once the
    ''' window waits for the user, not while it is still loading (ticks inside its DoEvents).
    ''' </summary>
    Friend Shared Function Acting(Of T As Form)(ByVal Act As Action(Of T)) As Timer
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                Dim frm As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal)
                                If frm Is Nothing OrElse New StackTrace().GetFrames().Any(Function(sf) sf.GetMethod().Name = "DoEvents") Then Exit Sub
                                tm.Stop()
                                Act(frm)
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>
    ''' Runs Job on the main window showing a new folder of shots, which is removed afterwards.
    ''' </summary>
    Private Shared Sub OnFolder(ByVal Job As Action(Of dxfrmStartup, String))
        Dim dir = StartupTests.FolderWithShots()
        Using f As New dxfrmStartup
            f.LoadFolder(dir)
            Job(f, dir)
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub BatchKicksAcceptWritesTheMarkedKickToFileAndGrid()
        OnFolder(Sub(f, dir)
                     Dim row = f.GridView1.GetDataRow(0)
                     row("SELECTED") = True
                     ' Shown without markers, b.nrt gets its kick marked at the echo, which modifies it.
                     Using Acting(Of dxfrmBatchKicks)(Sub(b) b.bbiAccept.PerformClick())
                         f.bbiBatchKicks.PerformClick()
                     End Using
                     Dim shot = StartupTests.ReadShot(Path.Combine(dir, "b.nrt"))
                     Assert.InRange(shot.AnalysisInfo.FluidKick, 5900, 6000)
                     Assert.Equal(shot.AnalysisInfo.FluidKick, CInt(row("FLUID KICK")))
                     Assert.Equal(shot.AnalysisInfo.ReturnTime, CDbl(row("RETURN TIME (seconds)")))
                     Assert.Equal(11.7759, StartupTests.ReadShot(Path.Combine(dir, "a.nrt")).AnalysisInfo.ReturnTime)
                 End Sub)
    End Sub

    <Fact>
    Public Sub BatchKicksKickClickedBeforeTheStartGivesReturnTimeZero()
        OnFolder(Sub(f, dir)
                     Dim row = f.GridView1.GetDataRow(1)
                     row("SELECTED") = True
                     ' a.nrt (start 250, return time 11.7759): the kick is clicked at about sample 65.
                     Using Acting(Of dxfrmBatchKicks)(Sub(b)
                                                          Dim c = b.cfxStripChart
                                                          c.AxisX.SetScrollView(0, 0.4)
                                                          GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                                              .Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, c.Width \ 3, c.Height \ 2, 0)})
                                                          b.bbiAccept.PerformClick()
                                                      End Sub)
                         f.bbiBatchKicks.PerformClick()
                     End Using
                     Dim shot = StartupTests.ReadShot(Path.Combine(dir, "a.nrt"))
                     Assert.InRange(shot.AnalysisInfo.FluidKick, 1, 249)
                     Assert.Equal({0.0, 0.0}, {shot.AnalysisInfo.ReturnTime, CDbl(row("RETURN TIME (seconds)"))})
                 End Sub)
    End Sub

    <Fact>
    Public Sub BatchKicksAcceptReportsAShotItCannotRewriteAndKeepsItsRow()
        OnFolder(Sub(f, dir)
                     Dim row = f.GridView1.GetDataRow(0)
                     row("SELECTED") = True
                     Dim Captions As New List(Of String)
                     ' b.nrt gets its kick marked, then stops being a shot file before Accept.
                     Using Acting(Of dxfrmBatchKicks)(Sub(b)
                                                          File.WriteAllBytes(Path.Combine(dir, "b.nrt"), New Byte(1999) {})
                                                          Using StartupTests.Answering(DialogResult.OK, Captions)
                                                              b.bbiAccept.PerformClick()
                                                          End Using
                                                      End Sub)
                         f.bbiBatchKicks.PerformClick()
                     End Using
                     Assert.Contains("Update failed!", Captions)
                     Assert.Equal(0, CInt(row("FLUID KICK")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub GraphHasAPointPerSelectedRowAtItsTimeAndValue()
        OnFolder(Sub(f, dir)
                     f.GridView1.GetDataRow(0)("SELECTED") = True
                     f.GridView1.GetDataRow(1)("SELECTED") = True
                     Dim Points As New List(Of Tuple(Of Double, Double, Object))
                     Using Acting(Of dxfrmGraph)(Sub(g)
                                                     For p As Integer = 0 To g.cfxGraph.Data.Points - 1
                                                         Points.Add(Tuple.Create(g.cfxGraph.Data.X(0, p), g.cfxGraph.Data.Y(0, p), g.cfxGraph.Points(0, p).Tag))
                                                     Next
                                                     g.DialogResult = DialogResult.OK
                                                 End Sub)
                         f.bbiGraphReturnTimes.PerformClick()
                     End Using
                     Assert.Equal({Tuple.Create(0.0, 0.0, CObj(0)), Tuple.Create(20.0, 11.7759, CObj(1))}, Points)
                 End Sub)
    End Sub

    <Fact>
    Public Sub GaugePressureCopiedToManualPressureInFileAndGrid()
        OnFolder(Sub(f, dir)
                     Dim row = f.GridView1.GetDataRow(1)
                     row("SELECTED") = True
                     ' The point is clicked: the info panel shows its shot and the copy button.
                     Using Acting(Of dxfrmGraph)(Sub(g)
                                                     g.GetType().GetMethod("UpdateInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {g.cfxGraph.Points(0, 0).Tag})
                                                     g.sbtnGPtoMEP.PerformClick()
                                                     g.DialogResult = DialogResult.OK
                                                 End Sub)
                         f.bbiGraphPressure.PerformClick()
                     End Using
                     Assert.Equal(1000.0, StartupTests.ReadShot(Path.Combine(dir, "a.nrt")).AnalysisInfo.ManuallyEnteredPressure, 6)
                     Assert.Equal(1000.0, CDbl(row("MANUALLY ENTERED PRESSURE")), 6)
                 End Sub)
    End Sub

End Class
