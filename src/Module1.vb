''' <summary>
''' State shared by the forms, the device's constants and the helpers the decoders and forms call.
''' </summary>
Module Module1
    Public InputOver As Integer = 0
    Public InfoStr As String = ""
    Public SensorNo As String = ""
    Public DetectNo_S As String = ""
    Public CfgFile As String = Path.Combine(Application.StartupPath, "LeakBrow.ini")
    Public CurrentFileName As String = ""
    Public DetectSetV As DetectSet
    Public DetectR As DetectResult

    Public AvegModeConst() As String = {"平均值", "中值", "最小值"}
    Public DetectTimeConst() As String = {"1秒", "2秒", "5秒", "10秒"}

    Public Sub Main(ByVal args() As String)
        FormMain.ShowFolder(If(args.Length > 0, args(0), Application.StartupPath))
        Application.Run(FormMain)
    End Sub

    ''' <summary>
    ''' Each gain step doubles the amplifier's gain: index 3 → 8.
    ''' </summary>
    Public Function Get_AmpGainRatio(ByVal Index As Integer) As Double
        Return 2 ^ Index
    End Function

    ''' <summary>
    ''' The device counts seconds from 2000-01-01 00:00:00: 86400 → "2000-01-02 00:00:00".
    ''' </summary>
    Public Function Seconds_To_DateTimeS(ByVal Seconds As Long) As String
        Return New DateTime(2000, 1, 1).AddSeconds(Seconds).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    Public Function ComboBoxListItemExist(ByVal Combo As ComboBox, ByVal Text As String) As Boolean
        Return Combo.Items.Contains(Text)
    End Function

    ''' <summary>
    ''' Writes the recording BinFile (raw 16-bit signed little-endian mono PCM at 8000 samples a
    ''' second) as a RIFF/WAVE file of the same name ending in .WAV and returns that name. An
    ''' existing WAV is kept when ReWrite is False; a missing BinFile gives "". FileType is the type
    ''' digit of the name; only recordings (3) are played.
    ''' </summary>
    Public Function CreateWavFile(ByVal BinFile As String, ByVal ReWrite As Boolean, ByVal FileType As Integer) As String
        Dim WavFile As String
        Dim Samples() As Byte
        Dim DataLen As Integer

        If Not File.Exists(BinFile) Then Return ""
        WavFile = Path.ChangeExtension(BinFile, ".WAV")
        If Not ReWrite And File.Exists(WavFile) Then Return WavFile

        Samples = File.ReadAllBytes(BinFile)
        DataLen = Samples.Length And Not 1
        Using w As New BinaryWriter(File.Create(WavFile))
            w.Write(Encoding.ASCII.GetBytes("RIFF"))
            w.Write(36 + DataLen)
            w.Write(Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16)
            w.Write(CShort(1))      ' PCM
            w.Write(CShort(1))      ' mono
            w.Write(8000)           ' samples a second
            w.Write(16000)          ' bytes a second
            w.Write(CShort(2))      ' bytes a sample
            w.Write(CShort(16))     ' bits a sample
            w.Write(Encoding.ASCII.GetBytes("data"))
            w.Write(DataLen)
            w.Write(Samples, 0, DataLen)
        End Using
        Return WavFile
    End Function
End Module
