' Reads a file name whose base part is a hexadecimal number and unpacks it into a type, a device
' number and a time of day. It then builds the readable form HHMMSS_DDD_T from these values.
' ConvertName also fills the read-only properties, which hold zeros before it runs.
Imports Microsoft.VisualBasic
Imports System

Public Class FileName_Class
    Private mTimeV() As Byte
    Private mType As Byte
    Private mDeviceNo As Integer

    Public Sub New()
        ReDim mTimeV(2)
        mDeviceNo = 0

    End Sub

    Public ReadOnly Property TimeV() As Byte()
        Get
            Return mTimeV
        End Get
    End Property

    Public ReadOnly Property Type() As Byte
        Get
            Return mType
        End Get
    End Property

    Public ReadOnly Property DeviceNo() As Integer
        Get
            Return mDeviceNo
        End Get
    End Property

    Private Function Get_TwoDecStr(ByVal Vl As Byte) As String
        Dim Stmp As String

        ' Converts the byte to decimal text and pads single digits, so 7 becomes "07".
        Stmp = Vl
        If (Len(Stmp) < 2) Then
            Stmp = "0" & Stmp
        End If
        Return Stmp
    End Function

    Public Function ConvertName(ByVal value As String) As String
        Dim lst As String()
        Dim Index As Integer
        Dim VL As Long
        Dim Si, Ks As String

        ' Keeps only the text after the last backslash and cuts off ".BIN" whatever its letter
        ' case.
        lst = Split(value, "\")
        If (lst.Length > 0) Then
            value = lst(lst.Length - 1)

            Index = InStr(1, UCase(value), ".BIN")
            If (Index > 0) Then
                value = Mid(value, 1, Index - 1)
            End If
            ' Bits 0-1 hold the type and bits 2-11 the device number, and the remaining value is a
            ' seconds count split into hours (mod 24), minutes and seconds. For example, "A" gives
            ' 10, which is type 2, device 2 and time 0, so the result is "000000_002_2".
            VL = Val("&H" & value)
            mType = VL And &H3

            VL = VL \ 4
            mDeviceNo = VL And &H3FF
            VL = VL \ 1024
            mTimeV(2) = VL Mod 60
            VL = VL \ 60
            mTimeV(1) = VL Mod 60
            VL = VL \ 60
            mTimeV(0) = VL Mod 24
            Si = ""
            For Index = 0 To 2
                Si = Si & Get_TwoDecStr(mTimeV(Index))
            Next

            Ks = mDeviceNo

            ' Pads the device number to at least three digits, while values of 1000-1023 keep all
            ' four.
            While (Len(Ks) < 3)
                Ks = "0" & Ks
            End While

            Return Si & "_" & Ks & "_" & mType
        Else
            Return ""
        End If
    End Function
End Class
