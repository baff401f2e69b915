' Decodes a settings block of eight little-endian 16-bit words and exposes them through read-only
' properties. SetData also picks an averaging-mode label from word 6 and derives a frequency from
' word 5, which it holds in hundredths.
Imports Microsoft.VisualBasic
Imports System


Public Class DetectSet
    Private mData() As Integer
    Private FreqV As Single
    Private mAmpVAvegMode As String

    Public Sub New()
        ' Nine slots are allocated, but only indices 0-7 are ever written or read.
        ReDim mData(8)
        Dim ik As Integer

        For ik = 0 To 7
            mData(ik) = 0
        Next
        FreqV = 0
        mAmpVAvegMode = ""
    End Sub

    Public ReadOnly Property DetectTimeIndex() As Integer
        Get
            Return mData(0)
        End Get
    End Property

    Public ReadOnly Property FreqLimit() As Integer
        Get
            Return mData(1)
        End Get
    End Property

    Public ReadOnly Property SNR_Limit() As Integer
        Get
            Return mData(2)
        End Get
    End Property

    Public ReadOnly Property DataNoValidPercent() As Integer
        Get
            Return mData(3)
        End Get
    End Property

    Public ReadOnly Property DataValidPercent() As Integer
        Get
            Return mData(4)
        End Get
    End Property

    Public ReadOnly Property FreqPoint_Index() As Integer
        Get
            Return mData(7)
        End Get
    End Property

    Public ReadOnly Property AmpVAvegMode() As String
        Get
            Return mAmpVAvegMode
        End Get
    End Property

    Public ReadOnly Property FreqValue() As Single
        Get
            Return FreqV
        End Get
    End Property

    ''' <summary>
    ''' Treats by1 as the low byte and by2 as the high byte, so (0x34, 0x12) gives 0x1234 = 4660.
    ''' </summary>
    Private Function Byte_to_Integer(ByVal by1 As Byte, ByVal by2 As Byte) As Integer
        Dim VL As Integer
        VL = by2
        VL = VL * 256
        VL = VL + by1
        Return VL

    End Function

    Public Sub SetData(ByRef sB() As Byte)
        Dim ik As Integer
        Dim Sf As Single

        For ik = 0 To 7
            mData(ik) = Byte_to_Integer(sB(ik * 2), sB(ik * 2 + 1))
        Next
        ' Word 6 values 0-2 index AvegModeConst directly, and any larger value falls back to entry
        ' 0. A word built from two bytes is never negative, so no lower check is needed.
        If (mData(6) <= 2) Then
            mAmpVAvegMode = AvegModeConst(mData(6))
        Else
            mAmpVAvegMode = AvegModeConst(0)
        End If
        ' For example, word 5 = 5000 gives a frequency of 50.
        Sf = mData(5)
        FreqV = Sf / 100
    End Sub
End Class
