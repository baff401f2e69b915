''' <summary>
''' Holds a type code and an index, and ConvertToInt packs them into one integer with the type's low
''' two bits above a 12-bit index; ConvertToDataType splits such an integer back apart.
''' </summary>
Public Class DataType

    Private mType As Integer
    Private mIndex As Integer

    Public Sub New()
        mType = 0
        mIndex = 0
    End Sub

    Public Property Type() As Integer
        Get
            Return mType
        End Get
        Set(ByVal Value As Integer)
            mType = Value
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return mIndex
        End Get
        Set(ByVal Value As Integer)
            mIndex = Value
        End Set
    End Property

    Public Function ConvertToInt() As Integer
        Dim ik As Integer

        ' For example, type 2 and index 5 give 2 × 4096 + 5 = 8197, and ConvertToDataType(8197)
        ' returns type 2 and index 5.
        ik = mType And 3
        ik = ik * 4096
        ik = ik + mIndex
        Return ik
    End Function

    Public Sub ConvertToDataType(ByVal vl As Integer)
        mType = vl \ 4096
        mIndex = vl And 4095
    End Sub
End Class
