' Decodes one 8-byte detection record into a gain index, a validity ratio, a status nibble, an
' amplitude and an optional name built from a time. Until SetData runs, every property keeps its
' zero or empty default. SetData rescales the amplitude from the record's own gain index to the
' gain index passed in, using LeakBrow.Module1.Get_AmpGainRatio.
Imports Microsoft.VisualBasic
Imports System


Public Class DetectData

    Private mGainIndex As Short = 0
    Private mResultStatus As Short = 0
    Private mValidRatio As Single = 0
    Private mAmpV As Single = 0
    Private mWaveFileName As String = ""

    Public ReadOnly Property GainIndex() As Short
        Get
            Return mGainIndex
        End Get
    End Property

    Public ReadOnly Property ResultStatus() As Short
        Get
            Return mResultStatus
        End Get
    End Property

    Public ReadOnly Property ValidRatio() As Single
        Get
            Return mValidRatio
        End Get
    End Property


    Public Property AmpV() As Single
        Get
            Return mAmpV
        End Get
        Set(ByVal Value As Single)
            mAmpV = Value
        End Set
    End Property

    Public ReadOnly Property WaveFileName() As String
        Get
            Return mWaveFileName
        End Get
    End Property

    Public Sub SetData(ByRef sB() As Byte, ByVal G_Max_Index As Integer)
        Dim Sf As Single
        Dim Si, VL As Integer

        Dim Ksi As String = ""

        VL = sB(1)
        ' Bit 7 of byte 1 picks the layout. When it is clear, byte 0 is the gain and the ratio is
        ' byte 3 over byte 1. When it is set, byte 3 is the gain and a 15-bit value from byte 1
        ' (high) and byte 0 (low) is divided by 10000.
        If (VL And &H80) = 0 Then
            mGainIndex = sB(0)
            Sf = sB(3)
            mValidRatio = Sf / VL
        Else
            mGainIndex = sB(3)
            VL = (VL And &H7F) * &H100
            VL = VL + sB(0)
            Sf = VL
            mValidRatio = Sf / 10000

        End If


        mResultStatus = sB(2) And &HF
        ' Bytes 4 and 5 form a little-endian amplitude in tenths, so bytes 0x01 and 0x02 give 2 ×
        ' 256 + 1 = 513, which becomes 51.3.
        Sf = sB(5)
        Sf = Sf * 256
        Sf = Sf + sB(4)

        Sf = Sf / 10
        If (G_Max_Index <> mGainIndex) Then
            Sf = Sf * LeakBrow.Module1.Get_AmpGainRatio(G_Max_Index)
            Sf = Sf / LeakBrow.Module1.Get_AmpGainRatio(mGainIndex)
        End If
        mAmpV = Sf

        Si = sB(2)
        ' Only when bit 7 of byte 2 is set: bits 4-6 of byte 2 become bits 16-18 of a seconds
        ' count whose low 16 bits come from bytes 6 and 7. That count is written as HHMMSS, so
        ' 3725 gives "010205". Otherwise the name keeps its earlier value.
        If ((Si And &H80) <> 0) Then
            VL = sB(7)
            VL = VL * 256
            VL = VL + sB(6)
            Si = Si And &H70
            Si = Si * &H1000
            Si = Si + VL

            Ksi = Format(Si \ 3600, "00")
            Si = Si Mod 3600

            Ksi = Ksi & Format(Si \ 60, "00")
            Si = Si Mod 60
            Ksi = Ksi & Format(Si, "00")
            mWaveFileName = Ksi
        End If
    End Sub

End Class
