' Stand-in for WMI's System.Management (assembly System.Management 4.0.0.0) for running under Mono,
' where ManagementObjectSearcher.Get throws NotImplementedException.
'
' It carries the identity of the .NET Framework 4.8 reference assembly (same name, version and public
' key, public-signed) and only the members the program calls, with the same shapes, so code compiled
' against the real assembly binds to this one at run time when this dll sits beside the exe.
' Only "SELECT ... FROM Win32_Processor" is answered: one object per physical processor package,
' whose ProcessorId is read from this machine (see ProcessorInfo.vb). Any other query, and any WHERE
' clause, is not evaluated: other classes give an empty collection.

Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace System.Management

    ''' <summary>Runs a WQL query. Only Win32_Processor is answered; other classes return no objects.</summary>
    Public Class ManagementObjectSearcher
        Inherits Component

        Private ReadOnly _queryString As String

        Public Sub New(queryString As String)
            _queryString = If(queryString, String.Empty)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim className As String = QueryClassName(_queryString)
            Dim items As New List(Of ManagementBaseObject)()
            If String.Equals(className, "Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
                For Each props As Dictionary(Of String, Object) In ProcessorInfo.ReadProcessors()
                    items.Add(New ManagementObject(props))
                Next
            End If
            Return New ManagementObjectCollection(items)
        End Function

        Private Shared ReadOnly QueryPattern As New Regex(
            "^\s*select\s+.+?\s+from\s+([A-Za-z_][A-Za-z0-9_]*)",
            RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)

        Friend Shared Function QueryClassName(query As String) As String
            Dim m As Match = QueryPattern.Match(query)
            Return If(m.Success, m.Groups(1).Value, String.Empty)
        End Function
    End Class

    ''' <summary>The objects a query returned.</summary>
    Public Class ManagementObjectCollection
        Implements ICollection, IEnumerable, IDisposable

        Private ReadOnly _items As List(Of ManagementBaseObject)

        Friend Sub New(items As List(Of ManagementBaseObject))
            _items = items
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection.Count
            Get
                Return _items.Count
            End Get
        End Property

        Public ReadOnly Property IsSynchronized As Boolean Implements ICollection.IsSynchronized
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property SyncRoot As Object Implements ICollection.SyncRoot
            Get
                Return Me
            End Get
        End Property

        Public Sub CopyTo(array As Array, index As Integer) Implements ICollection.CopyTo
            If array Is Nothing Then Throw New ArgumentNullException(NameOf(array))
            For Each item As ManagementBaseObject In _items
                array.SetValue(item, index)
                index += 1
            Next
        End Sub

        Public Sub CopyTo(objectCollection As ManagementBaseObject(), index As Integer)
            CopyTo(CType(objectCollection, Array), index)
        End Sub

        Public Function GetEnumerator() As ManagementObjectEnumerator
            Return New ManagementObjectEnumerator(_items)
        End Function

        Private Function IEnumerable_GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>Walks a ManagementObjectCollection.</summary>
        Public Class ManagementObjectEnumerator
            Implements IEnumerator, IDisposable

            Private ReadOnly _items As List(Of ManagementBaseObject)
            Private _index As Integer = -1

            Friend Sub New(items As List(Of ManagementBaseObject))
                _items = items
            End Sub

            Public ReadOnly Property Current As ManagementBaseObject
                Get
                    If _index < 0 OrElse _index >= _items.Count Then Throw New InvalidOperationException()
                    Return _items(_index)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

            Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                If _index < _items.Count Then _index += 1
                Return _index < _items.Count
            End Function

            Public Sub Reset() Implements IEnumerator.Reset
                _index = -1
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
            End Sub
        End Class
    End Class

    ''' <summary>A WMI object: a bag of named property values.</summary>
    Public Class ManagementBaseObject
        Inherits Component
        Implements ICloneable

        Private ReadOnly _properties As Dictionary(Of String, Object)

        Friend Sub New(properties As Dictionary(Of String, Object))
            ' WMI property names are case-insensitive.
            _properties = New Dictionary(Of String, Object)(properties, StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public Property Item(propertyName As String) As Object
            Get
                If propertyName Is Nothing Then Throw New ArgumentNullException(NameOf(propertyName))
                Dim value As Object = Nothing
                If _properties.TryGetValue(propertyName, value) Then Return value
                ' The real assembly throws ManagementException("Not found") here.
                Throw New ArgumentException("Not found: property '" & propertyName & "'.", NameOf(propertyName))
            End Get
            Set(value As Object)
                If propertyName Is Nothing Then Throw New ArgumentNullException(NameOf(propertyName))
                _properties(propertyName) = value
            End Set
        End Property

        Public Overridable Function Clone() As Object Implements ICloneable.Clone
            Return New ManagementBaseObject(_properties)
        End Function
    End Class

    ''' <summary>A WMI class instance.</summary>
    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(properties As Dictionary(Of String, Object))
            MyBase.New(properties)
        End Sub
    End Class

End Namespace
