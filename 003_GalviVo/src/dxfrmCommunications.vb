Imports DevExpress.XtraEditors

''' <summary>
''' The device window: opens the serial port named by the CommPort and BaudRate settings and hosts
''' the "View Most Recent Shot" panel on it.
''' </summary>
Public Class dxfrmCommunications

    Public Sub New()
        InitializeComponent()
        ucViewLastShot.fMainForm = Me
    End Sub

    Private Sub dxfrmCommunications_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            spDevice.PortName = My.Settings.CommPort
            spDevice.BaudRate = CInt(My.Settings.BaudRate)
            spDevice.Open()
        Catch ex As Exception
            ' The panel still opens; its Go! then reports that the device does not answer.
            XtraMessageBox.Show(String.Format("Unable to open the serial port ({0})!", My.Settings.CommPort) & vbCrLf & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub dxfrmCommunications_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If spDevice.IsOpen Then spDevice.Close()
    End Sub
End Class
