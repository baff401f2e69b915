''' <summary>
''' Edits the shared InfoStr and SensorNo values: Load fills the boxes from them, Entry writes them
''' back, Exit clears both, and any close sets InputOver to 2.
''' </summary>
Public Class FormInput

    Private Sub ButtonEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEntry.Click
        ' Joining with vbCrLf keeps multi-line text as one string that Load can show again.
        InfoStr = Join(TextBoxInfo.Lines, vbCrLf)
        SensorNo = TextBoxSensor.Text
        Me.Close()
        InputOver = 2
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        ' Exit empties both values rather than keeping the earlier ones.
        InfoStr = ""
        SensorNo = ""
        Me.Close()
        InputOver = 2
    End Sub

    Private Sub FormInput_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing the window itself, too, lets FormViewDetect's Load go on.
        InputOver = 2
    End Sub
    Private Sub FormInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title carries the current DetectNo_S.
        Me.Text = "LVR7_" & DetectNo_S & "附加信息"
        TextBoxInfo.Text = InfoStr
        TextBoxSensor.Text = SensorNo
    End Sub

End Class
