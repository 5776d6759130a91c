' Stand-in for GetObject("winmgmts:"), WMI's scripting moniker, compiled into the programs off
' Windows only. Mono's VB runtime hands GetObject to Marshal.BindToMoniker, which throws there;
' this module function in the program's root namespace is found first, so the calls stay as
' written. It answers from the WMI stand-in in stubs/System.Management, with just the members the
' programs' late-bound code reads.
Imports System.Management

Module WmiMoniker
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        Return New SWbemServices()
    End Function
End Module

Public Class SWbemServices
    Public Function InstancesOf(className As String) As SWbemObjectSet
        Return New SWbemObjectSet(New ManagementClass(className).GetInstances())
    End Function

    Public Function ExecQuery(query As String) As SWbemObjectSet
        Return New SWbemObjectSet(New ManagementObjectSearcher(query).Get())
    End Function
End Class

Public Class SWbemObjectSet
    Implements IEnumerable

    Private ReadOnly Items As New List(Of SWbemObject)

    Friend Sub New(found As ManagementObjectCollection)
        For Each item As ManagementObject In found
            Items.Add(New SWbemObject(item))
        Next
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Items.Count
        End Get
    End Property

    ''' <summary>The instance named by a key path such as Win32_BaseBoard.Tag="Base Board".</summary>
    Default Public ReadOnly Property Item(keyPath As String) As SWbemObject
        Get
            Dim key = keyPath.Substring(keyPath.IndexOf("."c) + 1).Split({"="c}, 2)
            Return Items.Find(Function(o) CStr(o.Source(key(0))) = key(1).Trim(""""c))
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Items.GetEnumerator()
    End Function
End Class

Public Class SWbemObject
    Friend ReadOnly Source As ManagementObject

    Friend Sub New(source As ManagementObject)
        Me.Source = source
    End Sub

    Public ReadOnly Property Manufacturer As Object
        Get
            Return Source("Manufacturer")
        End Get
    End Property

    Public ReadOnly Property Product As Object
        Get
            Return Source("Product")
        End Get
    End Property

    Public ReadOnly Property OSArchitecture As Object
        Get
            Return Source("OSArchitecture")
        End Get
    End Property
End Class
