' Stand-in for PE_LVR_DataProcFile.Exe, the outside spectrum program that FormViewDetect starts,
' which is not to be had here. It reads VB2MATLAB.TXT beside itself (line 1 the folder, line 2 the
' recording's file name, line 3 "freq frameSize 50 512 sampleRate delay"), loads the recording
' (raw 16-bit signed little-endian mono PCM) and, for each whole frame, prints the level at the
' detection frequency, waiting delay ms between frames; then it exits.

Module PE_LVR_DataProcFile

    ''' <summary>
    ''' Amplitude of the Freq component of Samples(Start) to Samples(Start + Count - 1): the size of
    ''' the single-bin Fourier sum, times 2 / Count. A full-scale sine at Freq gives about 32767.
    ''' </summary>
    Function LevelAt(ByVal Samples() As Short, ByVal Start As Integer, ByVal Count As Integer, ByVal Freq As Double, ByVal Rate As Double) As Double
        Dim Re, Im, W As Double
        For n As Integer = 0 To Count - 1
            W = 2 * Math.PI * Freq * n / Rate
            Re = Re + Samples(Start + n) * Math.Cos(W)
            Im = Im - Samples(Start + n) * Math.Sin(W)
        Next
        Return 2 * Math.Sqrt(Re * Re + Im * Im) / Count
    End Function

    Sub Main()
        Dim Lines() As String = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VB2MATLAB.TXT"))
        Dim Args() As String = Lines(2).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim Freq As Double = Val(Args(0))
        Dim FrameSize As Integer = CInt(Args(1))
        Dim Rate As Double = Val(Args(4))
        Dim Delay As Integer = CInt(Args(5))
        Dim Bytes() As Byte = File.ReadAllBytes(Lines(0) & Lines(1))
        Dim Samples(Bytes.Length \ 2 - 1) As Short
        Buffer.BlockCopy(Bytes, 0, Samples, 0, Samples.Length * 2)

        Console.WriteLine(Lines(1) & ": " & Format(Freq, "0.00") & " Hz, " & Samples.Length & " samples")
        For Frame As Integer = 0 To Samples.Length \ FrameSize - 1
            If Frame > 0 Then Threading.Thread.Sleep(Delay)
            Console.WriteLine("frame " & (Frame + 1) & " at " & Format(Frame * FrameSize / Rate, "0.000") & " s: level " & Format(LevelAt(Samples, Frame * FrameSize, FrameSize, Freq, Rate), "0.0"))
        Next
    End Sub
End Module
