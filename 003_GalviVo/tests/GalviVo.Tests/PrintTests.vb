Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class PrintTests

    Private Pages As PreviewPageInfo()

    ' Once the preview is up its document is printed again into page images, as its Print button does.
    Private Sub Preview(ByVal d As PrintPreviewDialog)
        Dim pc As New PreviewPrintController
        d.Document.PrintController = pc
        d.Document.Print()
        Pages = pc.GetPreviewPageInfo()
        d.Close()
    End Sub

    <Fact>
    Public Sub ViewerPrintPreviewDrawsTheStripsOnPages()
        Dim dir = StartupTests.FolderWithShots()
        Using f As New dxfrmStartup
            f.Show()
            f.LoadFolder(dir)
            f.GridView1.FocusedRowHandle = 1            ' a.nrt, its fluid kick at 6000 (12.29 s)
            ViewerTests.ViewShot(f, Sub(v)
                                        Using o = BatchKicksAndGraphTests.Acting(Of dxfrmStripChartPrintOptions)(Sub(d) d.DialogResult = DialogResult.OK),
                                              p = BatchKicksAndGraphTests.Acting(Of PrintPreviewDialog)(AddressOf Preview)
                                            v.bbiPrint.PerformClick()
                                        End Using
                                    End Sub, False)
        End Using
        Directory.Delete(dir, True)

        ' 1.5 s strips up to 15.1 s: 10 strips, 4 to a page.
        Assert.Equal(3, Pages.Length)
        ' Down the middle of page 2 (traces only) a trace crosses: a dark, coloured pixel.
        Dim page As New Bitmap(Pages(1).Image), x = page.Width \ 2
        Assert.Contains(Enumerable.Range(100, page.Height - 200).Select(Function(y) page.GetPixel(x, y)),
                        Function(c) c.GetBrightness() < 0.5 AndAlso c.R <> c.B)
    End Sub

    <Fact>
    Public Sub RollingCountPrintPreviewDrawsTheLastStrip()
        Dim dir = StartupTests.FolderWithShots()
        Dim Options = Sub(d As dxfrmStripChartPrintOptions)
                          d.seditStripsPerPage.EditValue = 1D : d.seditSecondsPerStrip.EditValue = 11D
                          d.DialogResult = DialogResult.OK
                      End Sub
        Using f As New dxfrmStartup
            f.LoadFolder(dir)
            f.GridView1.FocusedRowHandle = 0            ' b.nrt, no fluid kick: printed from 0 to 33 s
            Using r = BatchKicksAndGraphTests.Acting(Of dxfrmRollingCount)(
                          Sub(c)
                              Using o = BatchKicksAndGraphTests.Acting(Of dxfrmStripChartPrintOptions)(Options),
                                    p = BatchKicksAndGraphTests.Acting(Of PrintPreviewDialog)(AddressOf Preview)
                                  c.bbiPrint.PerformClick()
                              End Using
                              c.bbiCancel.PerformClick()
                          End Sub)
                f.PerformRollingCount()
            End Using
        End Using
        Directory.Delete(dir, True)

        ' 11 s strips with 0.1 s overlap up to 33 s: 3 strips, one to a page.
        Assert.Equal(3, Pages.Length)
    End Sub

End Class
