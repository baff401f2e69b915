' Parses a detection block made of a 12-byte header, three 4-byte little-endian second counts and
' a run of 8-byte records. Seconds_To_DateTimeS turns the three counts into date strings. Header
' byte 1 gives the number of records, and each record is decoded by its DetectData. Header byte 3
' goes to each record as the gain index that amplitudes are scaled to. Header bytes are read
' through read-only properties, and records through the default indexer.
Imports Microsoft.VisualBasic
Imports System


Public Class DetectResult

    Private U8_Data(11) As Byte
    Private FreqV As Single
    Private mFirstDate As String = ""
    Private mLastDate As String = ""
    Private mSaveDate As String = ""
    Private mHasWave As Boolean
    ''' <summary>
    ''' The constructor fills only indices 0-99 and index 100 stays Nothing, so header byte 1 must
    ''' not exceed 100.
    ''' </summary>
    Private mData(100) As DetectData


    Public Sub New()
        Dim ik As Integer

        For ik = 0 To 99
            mData(ik) = New DetectData
        Next

        For ik = 0 To 9
            U8_Data(ik) = 0
        Next
        FreqV = 0
        mFirstDate = ""
        mLastDate = ""
        mSaveDate = ""
    End Sub

    Public ReadOnly Property CZT_FreqWidth() As Short
        Get
            Return U8_Data(9)
        End Get
    End Property

    Public ReadOnly Property CZT_PointCount() As Integer
        Get
            ' Bytes 10 and 11 are read little-endian, so 0x00 and 0x04 give 1024.
            Return GetDataFromByteArray(U8_Data, 10, 2)
        End Get
    End Property

    Default Public ReadOnly Property DetectData(ByVal Index As Integer) As DetectData
        Get
            Return mData(Index)
        End Get

    End Property

    Public ReadOnly Property WorkMode() As Short
        Get
            Return U8_Data(0)
        End Get
    End Property


    Public ReadOnly Property CheckCount() As Short
        Get
            Return U8_Data(1)
        End Get
    End Property

    Public ReadOnly Property EmitPwrIndex() As Short
        Get
            Return U8_Data(2)
        End Get
    End Property

    Public ReadOnly Property MaxGainIndex() As Short
        Get
            Return U8_Data(3)
        End Get
    End Property

    Public ReadOnly Property TestCount() As Short
        Get
            Return U8_Data(5)
        End Get
    End Property

    Public ReadOnly Property Freq_Index() As Short
        Get
            Return U8_Data(6)
        End Get
    End Property

    Public ReadOnly Property FreqValue() As Single
        Get
            Return FreqV
        End Get
    End Property

    Public ReadOnly Property FirstDateTime() As String
        Get
            Return mFirstDate
        End Get
    End Property

    Public ReadOnly Property LastDateTime() As String
        Get
            Return mLastDate
        End Get
    End Property

    Public ReadOnly Property HasWave() As Boolean
        Get
            Return (U8_Data(8) <> 0)
        End Get
    End Property

    Public ReadOnly Property SaveDateTime() As String
        Get
            Return mSaveDate
        End Get
    End Property

    ''' <summary>
    ''' Builds a little-endian number by walking from the highest byte down to Index, multiplying by
    ''' 256 at each step. For example, bytes 12-15 holding 10, 0, 0, 0 give 10.
    ''' </summary>
    Private Function GetDataFromByteArray(ByRef wB() As Byte, ByRef Index As Integer, ByRef Count As Integer) As Long
        Dim lLong As Long
        Dim ik As Integer

        lLong = 0
        For ik = Index + Count - 1 To Index Step -1
            lLong = lLong * 256
            lLong = lLong + wB(ik)
        Next

        Return lLong
    End Function

    Public Sub SetData(ByRef sB() As Byte)
        Dim ik, ij, Iee, Ikk As Integer
        Dim mwb() As Byte
        Dim lLong As Long

        ' Nine slots are allocated but only 0-7 are filled, and the same buffer is reused for
        ' every record.
        ReDim mwb(8)

        For ik = 0 To 11
            U8_Data(ik) = sB(ik)
        Next
        lLong = GetDataFromByteArray(sB, 12, 4)
        mFirstDate = Seconds_To_DateTimeS(lLong)
        lLong = GetDataFromByteArray(sB, 16, 4)
        mLastDate = Seconds_To_DateTimeS(lLong)
        lLong = GetDataFromByteArray(sB, 20, 4)
        mSaveDate = Seconds_To_DateTimeS(lLong)

        ' Records start at offset 24, right after the header and the three timestamps, so record k
        ' sits at 24 + 8k. The input must hold at least 24 + 8 × byte 1 bytes.
        Iee = 24
        Ikk = sB(1)

        For ik = 0 To Ikk - 1
            For ij = 0 To 7
                mwb(ij) = sB(ij + Iee)
            Next
            ' DetectData.SetData stores only values decoded from the buffer, not the buffer
            ' itself, so overwriting mwb on the next pass leaves earlier records unchanged.
            mData(ik).SetData(mwb, U8_Data(3))
            '获得数据组
            Iee = Iee + 8
        Next

    End Sub
End Class
