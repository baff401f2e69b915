Public Class FormMain

    ' The full names of the record files, in the order of ListBoxRecords' items.
    Dim RecordFiles As New List(Of String)

    ''' <summary>
    ''' Shows Folder in Label_View and lists its record files (hex names ending in .BIN) by their
    ''' display names. Recordings, named HHMMSS_DDD_3.BIN, are not hex and are left out.
    ''' </summary>
    Public Sub ShowFolder(ByVal Folder As String)
        Dim FileN As New FileName_Class
        Dim Name As String
        Label_View.Text = Folder
        RecordFiles.Clear()
        ListBoxRecords.Items.Clear()
        Dim Files() As String = Directory.GetFiles(Folder)
        Array.Sort(Files)
        For Each FullName As String In Files
            Name = Path.GetFileNameWithoutExtension(FullName)
            If UCase(Path.GetExtension(FullName)) = ".BIN" And Name <> "" And Not UCase(Name) Like "*[!0-9A-F]*" Then
                RecordFiles.Add(FullName)
                ListBoxRecords.Items.Add(FileN.ConvertName(Path.GetFileName(FullName)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Decodes the selected record file (DetectSet's 16 bytes, then DetectResult's) into the shared
    ''' state and shows it in a new FormViewDetect.
    ''' </summary>
    Public Sub OpenRecord()
        Dim FileN As New FileName_Class
        Dim Bytes() As Byte
        If ListBoxRecords.SelectedIndex < 0 Then Exit Sub
        Bytes = File.ReadAllBytes(RecordFiles(ListBoxRecords.SelectedIndex))
        DetectSetV = New DetectSet
        DetectSetV.SetData(Bytes)
        DetectR = New DetectResult
        DetectR.SetData(Bytes.Skip(16).ToArray())
        CurrentFileName = Path.GetFileName(RecordFiles(ListBoxRecords.SelectedIndex))
        FileN.ConvertName(CurrentFileName)
        DetectNo_S = Format(FileN.DeviceNo, "000")
        If CheckBoxInfo.Checked Then InputOver = 1
        Using View As New FormViewDetect
            View.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ButtonFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFolder.Click
        FolderBrowserDialog1.SelectedPath = Label_View.Text
        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then ShowFolder(FolderBrowserDialog1.SelectedPath)
    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        OpenRecord()
    End Sub

    Private Sub ListBoxRecords_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxRecords.DoubleClick
        OpenRecord()
    End Sub
End Class
