' Stand-in for the WMI classes of System.Management: Mono's own assembly throws
' NotImplementedException for them. It holds only what Form1_Load calls, and answers the
' one property read there, Win32_OperatingSystem.OSLanguage, with the LCID of the current
' culture, as WMI reports the language the system runs in.
Namespace System.Management

    Public Class ManagementClass
        Implements IDisposable

        Private ReadOnly className As String

        Public Sub New(path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim instances As New List(Of ManagementObject)
            If className = "Win32_OperatingSystem" Then
                Dim properties As New Dictionary(Of String, Object)
                properties("OSLanguage") = CUInt(Globalization.CultureInfo.CurrentCulture.LCID)
                instances.Add(New ManagementObject(properties))
            End If
            Return New ManagementObjectCollection(instances)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Private ReadOnly instances As List(Of ManagementObject)

        Friend Sub New(instances As List(Of ManagementObject))
            Me.instances = instances
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return instances.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Implements IDisposable

        Private ReadOnly properties As Dictionary(Of String, Object)

        Friend Sub New(properties As Dictionary(Of String, Object))
            Me.properties = properties
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return properties(propertyName)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
