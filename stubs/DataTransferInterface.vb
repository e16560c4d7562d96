Option Strict Off
Option Explicit On
' Stand-in for the DataTransferInterface library: clsProperties, the property bag that
' clsErrorObject keeps its error fields in, and clsPBH, which hands a bag on as an array of
' names (column 0) and values (column 1).
Namespace Global.DataTransferInterface

    Public Class clsProperties
        Friend ReadOnly mItems As New System.Collections.Specialized.OrderedDictionary(StringComparer.OrdinalIgnoreCase)

        Default Public Property Item(ByVal Name As String) As Object
            Get
                Item = mItems(Name)
            End Get
            Set(ByVal Value As Object)
                mItems(Name) = Value
            End Set
        End Property
    End Class

    Public Interface clsPBH
        Function PropBagToVariant(ByRef vData As Object, ByVal Properties As clsProperties) As Integer
    End Interface

    Public Class clsPBHClass
        Implements clsPBH

        ' Returns 0 (success).
        Public Function PropBagToVariant(ByRef vData As Object, ByVal Properties As clsProperties) As Integer Implements clsPBH.PropBagToVariant
            Dim avData(Properties.mItems.Count - 1, 1) As Object
            Dim iIndex As Integer
            For Each entry As DictionaryEntry In Properties.mItems
                avData(iIndex, 0) = entry.Key
                avData(iIndex, 1) = entry.Value
                iIndex = iIndex + 1
            Next
            vData = avData
            PropBagToVariant = 0
        End Function
    End Class
End Namespace
