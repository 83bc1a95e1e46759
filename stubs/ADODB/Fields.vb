' Stands in for ADODB.Fields and ADODB.Field (ADO): the columns of a Recordset's current row.
Namespace ADODB

    ''' <summary>
    ''' Exposes the columns of a Recordset's current row as Field objects, found by position or by
    ''' case-insensitive name. Each Field reads and writes its value through the Recordset. A NULL
    ''' value converts as an empty string, where ADO's Value would be Null.
    ''' </summary>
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
                ' A missing name or ordinal throws IndexOutOfRangeException here, where ADO raises
                ' a COM error with this text.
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

    ''' <summary>Converts to its value, so a Field read through rs!Column can be assigned to a String or a
    ''' number; a NULL value converts as "" where a text is wanted.</summary>
    Public Class Field
        Implements IConvertible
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
                    ' Column types not listed above report adVariant, where ADO reports the
                    ' column's own type.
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

        Private Function Valore() As IConvertible
            Return If(TypeOf Value Is DBNull, "", DirectCast(Value, IConvertible))
        End Function

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Valore().GetTypeCode()
        End Function
        Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Valore().ToBoolean(p)
        End Function
        Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Valore().ToChar(p)
        End Function
        Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Valore().ToSByte(p)
        End Function
        Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Valore().ToByte(p)
        End Function
        Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Valore().ToInt16(p)
        End Function
        Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Valore().ToUInt16(p)
        End Function
        Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Valore().ToInt32(p)
        End Function
        Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Valore().ToUInt32(p)
        End Function
        Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Valore().ToInt64(p)
        End Function
        Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Valore().ToUInt64(p)
        End Function
        Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Valore().ToSingle(p)
        End Function
        Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Valore().ToDouble(p)
        End Function
        Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Valore().ToDecimal(p)
        End Function
        Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Valore().ToDateTime(p)
        End Function
        Public Overloads Function ToString(p As IFormatProvider) As String Implements IConvertible.ToString
            Return Valore().ToString(p)
        End Function
        Public Overrides Function ToString() As String
            Return Valore().ToString(Nothing)
        End Function
        Public Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Valore().ToType(t, p)
        End Function
    End Class

End Namespace
