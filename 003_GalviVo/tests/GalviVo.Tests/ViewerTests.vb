Imports System.Windows.Forms

Public Class ViewerTests

    ''' <summary>
    ''' Runs the main window's View Shot command on the focused row; once the viewer shows, Mark
    ''' sets its markers and the chosen button (Accept or Cancel) closes it.
    ''' </summary>
    Friend Shared Sub ViewShot(ByVal Main As dxfrmStartup, ByVal Mark As Action(Of dxfrmViewShot), ByVal Accept As Boolean)
        ' The viewer is driven from a timer because the View Shot click returns only after the
        ' viewer has closed; the timer ticks inside the viewer's message loop.
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   Dim v = Application.OpenForms.OfType(Of dxfrmViewShot).FirstOrDefault()
                                   ' The form can be listed before it is shown, so nothing is done
                                   ' until it is visible.
                                   If v Is Nothing OrElse Not v.Visible Then Return
                                   ' Stop comes first, so Mark and the closing click run once even
                                   ' if closing takes more than one tick.
                                   t.Stop()
                                   Mark(v)
                                   If Accept Then v.bbiAccept.PerformClick() Else v.bbiCancel.PerformClick()
                               End Sub
            t.Start()
            Main.bbiViewShot.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub AcceptWritesMarkersToFileAndGridCancelWritesNothing()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, "a.nrt")
        TestFiles.WriteShot(file, TestFiles.MakeShot())
        ' Kept so the cancelled view can be shown to leave the file byte for byte as it was.
        Dim original = IO.File.ReadAllBytes(file)
        ' The markers as clicks leave them; choosing a marking mode recomputes return time and count.
        Dim Mark = Sub(v As dxfrmViewShot)
                       v.SignalTrace.DataStart = 250 : v.SignalTrace.FluidKick = 6000
                       v.SignalTrace.StartTenCollarSpacing = 1000 : v.SignalTrace.EndTenCollarSpacing = 1270
                       v.rgMarkingMode.EditValue = "Marking Mode = Pick Data Start"
                   End Sub
        Using f As New dxfrmStartup
            f.Show()                                    ' as the program runs it: the viewer hides and shows it again
            f.LoadFolder(dir)
            f.GridView1.FocusedRowHandle = 0
            Dim row = f.GridView1.GetDataRow(0)

            ViewShot(f, Mark, False)
            ' Cancel leaves both the file and the grid row untouched.
            Assert.Equal(original, IO.File.ReadAllBytes(file))
            Assert.Equal(0, CInt(row("FLUID KICK")))

            ViewShot(f, Mark, True)
            Dim msg = "", shot As New ShotFileInfo_type
            ParseFileBytes(IsValidFileNRT(file, msg), shot, False)
            With shot.AnalysisInfo
                Assert.Equal({250, 6000, 1000, 1270}, {.DataStart, .FluidKick, .StartTenCollarSpacing, .EndTenCollarSpacing})
                Assert.Equal(11.776, .ReturnTime)              ' 5750 samples at 488.281 per second
                Assert.Equal(212.963, .FixedCalliperCount)     ' 5750 / 270 * 10
                ' Accept writes the same values to the grid row as to the file.
                Assert.Equal({.DataStart, .FluidKick, .StartTenCollarSpacing, .EndTenCollarSpacing},
                             {CInt(row("START OF DATA")), CInt(row("FLUID KICK")), CInt(row("TEN COLLAR SPACING START")), CInt(row("TEN COLLAR SPACING END"))})
                Assert.Equal(.ReturnTime, CDbl(row("RETURN TIME (seconds)")))
                Assert.Equal(.FixedCalliperCount, CDbl(row("FIXED CALLIPER COUNT")))
            End With
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub AcceptWithTheKickNotAfterTheStartAndTenCollarMarkersOnOneSampleWritesZeros()
        Dim dir = StartupTests.FolderWithShots()
        Using f As New dxfrmStartup
            f.Show()
            f.LoadFolder(dir)
            f.GridView1.FocusedRowHandle = 1            ' a.nrt: start 250, kick 6000, return time 11.7759
            ViewShot(f, Sub(v)
                            v.SignalTrace.FluidKick = 0
                            v.SignalTrace.FixedCalliperCount = 212.582      ' as an earlier spacing left it
                            v.SignalTrace.StartTenCollarSpacing = 1465 : v.SignalTrace.EndTenCollarSpacing = 1465
                            v.rgMarkingMode.EditValue = "Marking Mode = Pick Data Start"
                        End Sub, True)
            Dim info = StartupTests.ReadShot(Path.Combine(dir, "a.nrt")).AnalysisInfo, row = f.GridView1.GetDataRow(1)
            Assert.Equal({0.0, 0.0}, {info.ReturnTime, info.FixedCalliperCount})
            Assert.Equal({0.0, 0.0}, {CDbl(row("RETURN TIME (seconds)")), CDbl(row("FIXED CALLIPER COUNT"))})
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ClickInPickFluidKickModeMarksTheSampleUnderThePixel()
        Dim dir = StartupTests.FolderWithShots()
        Dim Expected, Marked As Integer
        Using f As New dxfrmStartup
            f.Show()
            f.LoadFolder(dir)
            f.GridView1.FocusedRowHandle = 0            ' b.nrt, its kick found at the echo
            ViewShot(f, Sub(v)
                            v.rgMarkingMode.EditValue = "Marking Mode = Pick Fluid Kick"
                            ' The click goes a third of the way across the chart, halfway down.
                            Dim c = CType(v.Controls.Find("cfxStripChart", True)(0), DravoTec.WinForms.Chart), x = c.Width \ 3
                            ' The axis value under the pixel, in seconds, times the sample rate
                            ' gives the sample; CInt rounds to the nearest, with halves to even.
                            Expected = CInt(c.AxisX.PixelToValue(x) * v.ShotSampleRate)
                            ' OnMouseClick is protected on Control, so it is called through
                            ' reflection to deliver a left click at that point without moving the
                            ' real mouse.
                            GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                .Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x, c.Height \ 2, 0)})
                            Marked = v.SignalTrace.FluidKick
                        End Sub, False)
        End Using
        Directory.Delete(dir, True)
        ' Checked only after the viewer and folder are gone; the closure filled in Expected and
        ' Marked while the viewer was open.
        Assert.Equal(Expected, Marked)
    End Sub

End Class
