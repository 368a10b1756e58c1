' Stands in for ADODB (Microsoft ActiveX Data Objects) over MySqlConnector: Fields and Field read and
' write the current row of their Recordset. Field converts as its Value does (IConvertible), as a
' COM Field did through its default property under late binding.

Public Class Fields
    Private ReadOnly rs As Recordset
    Private ReadOnly list As New List(Of Field)

    Friend Sub New(ByVal owner As Recordset)
        rs = owner
        For i As Integer = 0 To owner.Cols.Count - 1
            list.Add(New Field(owner, i))
        Next
    End Sub

    ''' <summary>
    ''' Only Count and Item are offered in this stub, while ADO's Fields also has Append, Delete and
    ''' Refresh.
    ''' </summary>
    Public ReadOnly Property Count As Integer
        Get
            Return list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            If TypeOf Index Is String Then
                Dim f As Field = list.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If f IsNot Nothing Then Return f
            ElseIf Index IsNot Nothing AndAlso CInt(Index) >= 0 AndAlso CInt(Index) < list.Count Then
                Return list(CInt(Index))
            End If
            ' A missing name or ordinal throws IndexOutOfRangeException in this stub, while ADO
            ' reached through COM interop raises a COMException with this same message.
            Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
        End Get
    End Property
End Class

''' <summary>
''' This stub's Field has only Name, Value and Type, while ADO's Field also has members such as
''' OriginalValue, UnderlyingValue, DefinedSize, ActualSize, Precision and Attributes.
''' </summary>
Public Class Field
    Implements IConvertible
    Private ReadOnly rs As Recordset
    Friend ReadOnly Index As Integer

    Friend Sub New(ByVal owner As Recordset, ByVal i As Integer)
        rs = owner
        Index = i
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return rs.Cols(Index).ColumnName
        End Get
    End Property

    Public Property Value As Object
        Get
            Return rs.Current()(Index)
        End Get
        Set(ByVal v As Object)
            rs.SetValue(Index, v)
        End Set
    End Property

    ' The ADO type that MySQL ODBC reported for the column's MySQL type.
    Public ReadOnly Property Type As DataTypeEnum
        Get
            Dim c = rs.Cols(Index)
            Dim n As String = c.DataTypeName.ToUpperInvariant()
            If n.Contains("BLOB") Then Return DataTypeEnum.adLongVarBinary
            If n.Contains("TEXT") OrElse n = "JSON" Then Return DataTypeEnum.adLongVarWChar
            If n = "VARBINARY" Then Return DataTypeEnum.adVarBinary
            If n = "BINARY" Then Return DataTypeEnum.adBinary
            If n.StartsWith("TINYINT") Then Return DataTypeEnum.adTinyInt
            If n.StartsWith("SMALLINT") Then Return DataTypeEnum.adSmallInt
            If n.StartsWith("BIGINT") Then Return DataTypeEnum.adBigInt
            If n = "DATE" Then Return DataTypeEnum.adDBDate
            If n = "TIME" Then Return DataTypeEnum.adDBTime
            Select Case System.Type.GetTypeCode(c.DataType)
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.UInt16, TypeCode.UInt32 : Return DataTypeEnum.adInteger
                Case TypeCode.Int64, TypeCode.UInt64 : Return DataTypeEnum.adBigInt
                Case TypeCode.Decimal : Return DataTypeEnum.adNumeric
                Case TypeCode.Double : Return DataTypeEnum.adDouble
                Case TypeCode.Single : Return DataTypeEnum.adSingle
                Case TypeCode.DateTime : Return DataTypeEnum.adDBTimeStamp
                Case TypeCode.Boolean : Return DataTypeEnum.adBoolean
            End Select
            Return DataTypeEnum.adVarWChar
        End Get
    End Property

    Private ReadOnly Property Conv As IConvertible
        Get
            Return TryCast(Value, IConvertible)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Convert.ToString(Value)
    End Function

    Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
        Return Convert.GetTypeCode(Value)
    End Function
    Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
        Return Conv.ToBoolean(p)
    End Function
    Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
        Return Conv.ToChar(p)
    End Function
    Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
        Return Conv.ToSByte(p)
    End Function
    Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
        Return Conv.ToByte(p)
    End Function
    Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
        Return Conv.ToInt16(p)
    End Function
    Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
        Return Conv.ToUInt16(p)
    End Function
    Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
        Return Conv.ToInt32(p)
    End Function
    Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
        Return Conv.ToUInt32(p)
    End Function
    Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
        Return Conv.ToInt64(p)
    End Function
    Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
        Return Conv.ToUInt64(p)
    End Function
    Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
        Return Conv.ToSingle(p)
    End Function
    Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
        Return Conv.ToDouble(p)
    End Function
    Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
        Return Conv.ToDecimal(p)
    End Function
    Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
        Return Conv.ToDateTime(p)
    End Function
    Public Function ToString1(p As IFormatProvider) As String Implements IConvertible.ToString
        Return Conv.ToString(p)
    End Function
    Public Function ToType(t As System.Type, p As IFormatProvider) As Object Implements IConvertible.ToType
        Return Conv.ToType(t, p)
    End Function
End Class
