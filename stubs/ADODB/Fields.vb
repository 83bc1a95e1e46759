' Stands in for ADODB.Fields and ADODB.Field (ADO): the columns of a Recordset's current row.
Namespace ADODB

    Public Class Fields
        Private ReadOnly Rs As Recordset

        Friend Sub New(Recordset As Recordset)
            Rs = Recordset
        End Sub

        ''' <summary>By position or by name, the name matched without regard to case as Jet does.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    i = Rs.Nomi.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    i = CInt(Index)
                End If
                If i < 0 OrElse i >= Rs.Nomi.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(Rs, i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Rs.Nomi.Count
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly Rs As Recordset
        Private ReadOnly Indice As Integer

        Friend Sub New(Recordset As Recordset, Ordinale As Integer)
            Rs = Recordset
            Indice = Ordinale
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Rs.Nomi(Indice)
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Select Case Rs.Tipi(Indice)
                    Case GetType(String) : Return DataTypeEnum.adVarWChar
                    Case GetType(Boolean) : Return DataTypeEnum.adBoolean
                    Case GetType(Date) : Return DataTypeEnum.adDate
                    Case GetType(Double) : Return DataTypeEnum.adDouble
                    Case GetType(Single) : Return DataTypeEnum.adSingle
                    Case GetType(Long) : Return DataTypeEnum.adBigInt
                    Case GetType(Integer) : Return DataTypeEnum.adInteger
                    Case GetType(Short) : Return DataTypeEnum.adSmallInt
                    Case Else : Return DataTypeEnum.adVariant
                End Select
            End Get
        End Property

        Public Property Value As Object
            Get
                Return Rs.Leggi(Indice)
            End Get
            Set(v As Object)
                Rs.Scrivi(Indice, v)
            End Set
        End Property
    End Class

End Namespace
