' Stand-in for the Jet/OLE DB provider (System.Data.OleDb.OleDbParameter and
' OleDbParameterCollection), which Mono does not implement. Compiled into the program. A parameter
' carries its value to the "?" at its position; OleDbCommand hands it on to Mono.Data.Sqlite.

Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private enmDbType As DbType = DbType.Object
        Private enmDirection As ParameterDirection = ParameterDirection.Input
        Private bolIsNullable As Boolean
        Private strParameterName As String = ""
        Private intSize As Integer
        Private strSourceColumn As String = ""
        Private bolSourceColumnNullMapping As Boolean
        Private enmSourceVersion As DataRowVersion = DataRowVersion.Current
        Private objValue As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            strParameterName = If(name, "")
            objValue = value
        End Sub

        ''' <summary>
        ''' DbType stays Object until it is set, and ResetDbType returns it to Object. The
        ''' System.Data.OleDb parameter instead infers DbType from its OleDbType and Value, so a
        ''' string value reads back as DbType.String there.
        ''' </summary>
        Public Overrides Property DbType As DbType
            Get
                Return enmDbType
            End Get
            Set(ByVal value As DbType)
                enmDbType = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            enmDbType = DbType.Object
        End Sub

        Public Overrides Property Direction As ParameterDirection
            Get
                Return enmDirection
            End Get
            Set(ByVal value As ParameterDirection)
                enmDirection = value
            End Set
        End Property

        Public Overrides Property IsNullable As Boolean
            Get
                Return bolIsNullable
            End Get
            Set(ByVal value As Boolean)
                bolIsNullable = value
            End Set
        End Property

        Public Overrides Property ParameterName As String
            Get
                Return strParameterName
            End Get
            Set(ByVal value As String)
                strParameterName = If(value, "")
            End Set
        End Property

        Public Overrides Property Size As Integer
            Get
                Return intSize
            End Get
            Set(ByVal value As Integer)
                intSize = value
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return strSourceColumn
            End Get
            Set(ByVal value As String)
                strSourceColumn = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping As Boolean
            Get
                Return bolSourceColumnNullMapping
            End Get
            Set(ByVal value As Boolean)
                bolSourceColumnNullMapping = value
            End Set
        End Property

        Public Overrides Property SourceVersion As DataRowVersion
            Get
                Return enmSourceVersion
            End Get
            Set(ByVal value As DataRowVersion)
                enmSourceVersion = value
            End Set
        End Property

        Public Overrides Property Value As Object
            Get
                Return objValue
            End Get
            Set(ByVal value As Object)
                objValue = value
            End Set
        End Property
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly lstItems As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            If value Is Nothing Then Throw New ArgumentNullException(NameOf(value))
            ' Nothing checks whether the parameter already sits in this or another collection, so
            ' one instance can be added twice here. System.Data.OleDb throws an ArgumentException
            ' in both cases.
            lstItems.Add(value)
            Return value
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            Add(DirectCast(value, OleDbParameter))
            Return lstItems.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each objValue As Object In values
                Add(objValue)
            Next
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return lstItems(index)
            End Get
            Set(ByVal value As OleDbParameter)
                ' This setter, Insert and both SetParameter overloads accept Nothing here, and a
                ' later lookup by name then fails inside FindIndex. System.Data.OleDb rejects a
                ' null parameter.
                lstItems(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                Return DirectCast(GetParameter(parameterName), OleDbParameter)
            End Get
            Set(ByVal value As OleDbParameter)
                SetParameter(parameterName, value)
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return lstItems.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return DirectCast(lstItems, ICollection).SyncRoot
            End Get
        End Property

        Public Overrides Sub Clear()
            lstItems.Clear()
        End Sub

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(lstItems, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return lstItems.GetEnumerator()
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return lstItems.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return lstItems.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            lstItems.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            ' Removing a parameter that is not in the list does nothing in this stub, while
            ' System.Data.OleDb throws an ArgumentException.
            lstItems.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            lstItems.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            lstItems.RemoveAt(IndexOfOrThrow(parameterName))
        End Sub

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return lstItems(index)
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return lstItems(IndexOfOrThrow(parameterName))
        End Function

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            lstItems(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            lstItems(IndexOfOrThrow(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

        Private Function IndexOfOrThrow(ByVal parameterName As String) As Integer
            Dim intIndex As Integer = IndexOf(parameterName)
            If intIndex < 0 Then Throw New IndexOutOfRangeException("An OleDbParameter with ParameterName '" & parameterName & "' is not contained by this OleDbParameterCollection.")
            Return intIndex
        End Function
    End Class

End Namespace
