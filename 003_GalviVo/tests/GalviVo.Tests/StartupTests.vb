Imports System.Windows.Forms

Public Class StartupTests

    ''' <summary>
    ''' Answers every modal window (message box or dialog) with Result, as a user would, noting its
    ''' caption in Captions when given.
    ''' </summary>
    Friend Shared Function Answering(ByVal Result As DialogResult, Optional ByVal Captions As Collections.Generic.List(Of String) = Nothing) As Timer
        ' A Windows Forms timer ticks on the UI thread, and keeps ticking while a modal window
        ' runs its own message loop.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' ToArray takes a snapshot, because closing forms changes OpenForms
                               ' while the loop is still going over it.
                               For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If frm.Modal AndAlso Captions IsNot Nothing Then Captions.Add(frm.Text)
                                   ' Setting DialogResult on a modal form closes it and returns
                                   ' that result to whoever opened it.
                                   If frm.Modal Then frm.DialogResult = Result
                               Next
                           End Sub
        t.Start()
        ' The caller owns the timer; disposing it, as the Using blocks do, stops the answering.
        Return t
    End Function

    <Fact>
    Public Sub LicenceCheckRefusesWithTheStandIn()
        ' Whichever window the check opens (the warning or the unlock dialog) is cancelled; the copy
        ' must stay unauthorised.
        Using Answering(DialogResult.Cancel)
            Assert.False(IsApplicationAuthorized())
        End Using
    End Sub

    Friend Shared Function FolderWithShots() As String
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        Dim a = TestFiles.MakeShot()
        ' a.nrt is dated a day after b.nrt, so the folder lists b first and a second.
        a.ShotHeader.Time.DateTime = New Date(2024, 5, 2, 8, 0, 0)
        ' Only a.nrt carries analysis values; b.nrt keeps zeros, so the viewers detect its markers
        ' themselves.
        a.AnalysisInfo.DataStart = 250 : a.AnalysisInfo.FluidKick = 6000 : a.AnalysisInfo.ReturnTime = 11.7759
        TestFiles.WriteShot(Path.Combine(dir, "a.nrt"), a)
        TestFiles.WriteShot(Path.Combine(dir, "b.nrt"), TestFiles.MakeShot())
        ' 2048 zero bytes fail validation, so c.nrt is left out and the grid holds just two rows.
        File.WriteAllBytes(Path.Combine(dir, "c.nrt"), New Byte(2047) {})
        Return dir
    End Function

    Friend Shared Function ReadShot(ByVal FilePath As String) As ShotFileInfo_type
        Dim msg As String = ""
        Dim shot As New ShotFileInfo_type
        ' The validation message is ignored; callers pass only files already written as valid.
        ParseFileBytes(IsValidFileNRT(FilePath, msg), shot, False)
        Return shot
    End Function

    <Fact>
    Public Sub FolderListsItsValidShotsInTimeOrder()
        Dim dir = FolderWithShots()
        Using f As New dxfrmStartup
            f.LoadFolder(dir)
            Assert.Equal(dir & "\", f.lcCurrentFolderPath.Text)
            Assert.Equal(2, f.GridView1.DataRowCount)
            Dim first = f.GridView1.GetDataRow(0), second = f.GridView1.GetDataRow(1)
            ' Time order, not name order: b.nrt is the earlier shot.
            Assert.Equal({"b.nrt", "a.nrt"}, {CStr(first("FILE NAME")), CStr(second("FILE NAME"))})
            Assert.Equal("TEST WELL 1", CStr(second("WELL NAME")))
            Assert.Equal(1000.0, CDbl(second("PRESSURE (kPag)")), 6)
            Assert.Equal(6000, CInt(second("FLUID KICK")))
            Assert.Equal(11.7759, CDbl(second("RETURN TIME (seconds)")))
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub RollingCountAcceptStoresCountAndSpacingsInFileAndGrid()
        Dim dir = FolderWithShots()
        Using f As New dxfrmStartup
            f.LoadFolder(dir)
            ' Row 1 is a.nrt in the time-ordered grid.
            f.GridView1.FocusedRowHandle = 1
            Using Answering(DialogResult.OK)
                f.PerformRollingCount()
            End Using
            Dim shot = ReadShot(Path.Combine(dir, "a.nrt"))
            ' The two points are the start and end of the ten-collar spacing.
            Assert.Equal(2, shot.CalliperPoints.Length)
            Assert.NotEqual(0.0, shot.AnalysisInfo.RollingCalliperCount)
            Assert.Equal(shot.AnalysisInfo.RollingCalliperCount, CDbl(f.GridView1.GetDataRow(1)("ROLLING CALLIPER COUNT")))
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub EraseEmptiesSelectedRowsInGridAndFile()
        Dim dir = FolderWithShots()
        Using f As New dxfrmStartup
            f.LoadFolder(dir)
            Dim row = f.GridView1.GetDataRow(1)
            row("SELECTED") = True
            ' Erasing FLUID KICK clears the return time as well, but leaves DataStart, as the
            ' assertions below show.
            f.EraseColumnContents(New Collections.Generic.List(Of String) From {"FLUID KICK"})

            Dim shot = ReadShot(Path.Combine(dir, "a.nrt"))
            Assert.Equal(0, shot.AnalysisInfo.FluidKick)
            Assert.Equal(0.0, shot.AnalysisInfo.ReturnTime)
            Assert.Equal(250, shot.AnalysisInfo.DataStart)
            Assert.Equal(0, CInt(row("FLUID KICK")))
            Assert.Equal(0.0, CDbl(row("RETURN TIME (seconds)")))
        End Using
        Directory.Delete(dir, True)
    End Sub

End Class
