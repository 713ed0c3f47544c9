Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Lists the shots of the main grid that have a rolling calliper count, other than the current
''' one, so that their spacings can be cloned. On OK, GridRow is the row handle of the chosen shot.
''' </summary>
Public Class dxfrmPickSpacingsRow
    Friend strOtherFileName As String = ""
    Friend GridRow As Integer = -1

    Private gridView As GridView
    ' The row handle of each list entry, in list order.
    Private RowHandles As New List(Of Integer)

    Public Sub New(ByVal gridView As GridView, ByVal currentRow As Integer)
        InitializeComponent()

        Me.gridView = gridView
        For i As Integer = 0 To gridView.DataRowCount - 1
            If i <> currentRow AndAlso gridView.IsDataRow(i) Then
                Dim dr As DataRow = gridView.GetDataRow(i)
                If dr("ROLLING CALLIPER COUNT") > 0 Then
                    lbShots.Items.Add(String.Format("{0:yyyy-MMM-dd HH:mm:ss}   {1}   (RCC: {2:0.000})", dr("DATE - TIME"), dr("FILE NAME"), dr("ROLLING CALLIPER COUNT")))
                    RowHandles.Add(i)
                End If
            End If
        Next
        If RowHandles.Count > 0 Then lbShots.SelectedIndex = 0
        sbtnOK.Enabled = RowHandles.Count > 0
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click, lbShots.DoubleClick
        If lbShots.SelectedIndex < 0 Then Exit Sub
        GridRow = RowHandles(lbShots.SelectedIndex)
        strOtherFileName = CStr(gridView.GetDataRow(GridRow)("FILE NAME"))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
