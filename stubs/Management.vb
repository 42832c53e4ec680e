' Stand-in for System.Management (WMI), whose queries throw NotImplementedException under Mono.
' It holds only what clsProtection calls and answers from this machine: Win32_NetworkAdapter gives
' one object per network interface (MACAddress, Nothing where it has none) and Win32_Processor one
' object whose ProcessorId is built from /proc/cpuinfo. Any other class has no objects.

Imports System.Collections.Generic
Imports System.IO
Imports System.Net.NetworkInformation

Namespace System.Management

    Public Class ManagementClass
        Private ReadOnly m_sClassName As String

        Public Sub New(ByVal sClassName As String)
            m_sClassName = sClassName
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim oObjects As New List(Of ManagementObject)

            Select Case m_sClassName
                Case "Win32_NetworkAdapter"
                    For Each oInterface As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                        Dim abAddress() As Byte = oInterface.GetPhysicalAddress().GetAddressBytes()
                        Dim sAddress As String = Nothing
                        If abAddress.Length > 0 Then
                            sAddress = BitConverter.ToString(abAddress).Replace("-", ":")
                        End If
                        oObjects.Add(New ManagementObject("MACAddress", sAddress))
                    Next
                Case "Win32_Processor"
                    oObjects.Add(New ManagementObject("ProcessorId", readProcessorId()))
            End Select

            Return New ManagementObjectCollection(oObjects)
        End Function

        ' The identifying fields of the first processor in /proc/cpuinfo, each written in hex.
        Private Shared Function readProcessorId() As String
            Dim asFields() As String = {"vendor_id", "cpu family", "model", "stepping",
                "CPU implementer", "CPU variant", "CPU part", "CPU revision"}
            Dim oValues As New Dictionary(Of String, String)
            Dim sId As String = ""

            For Each sLine As String In File.ReadAllLines("/proc/cpuinfo")
                Dim iColon As Integer = sLine.IndexOf(":")
                If iColon < 0 Then Continue For
                Dim sKey As String = sLine.Substring(0, iColon).Trim()
                If Not oValues.ContainsKey(sKey) Then oValues(sKey) = sLine.Substring(iColon + 1).Trim()
            Next

            For Each sField As String In asFields
                If Not oValues.ContainsKey(sField) Then Continue For
                Dim sValue As String = oValues(sField)
                Dim lNumber As Long
                If sValue.StartsWith("0x") Then
                    sId &= sValue.Substring(2).ToUpperInvariant()
                ElseIf Long.TryParse(sValue, lNumber) Then
                    sId &= lNumber.ToString("X")
                Else
                    sId &= BitConverter.ToString(Text.Encoding.ASCII.GetBytes(sValue)).Replace("-", "")
                End If
            Next

            Return sId
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly m_oObjects As List(Of ManagementObject)

        Friend Sub New(ByVal oObjects As List(Of ManagementObject))
            m_oObjects = oObjects
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_oObjects.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_oObjects.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly m_oProperties As New Dictionary(Of String, Object)

        Friend Sub New(ByVal sProperty As String, ByVal oValue As Object)
            m_oProperties(sProperty) = oValue
        End Sub

        ' The values are read when the object is made, so there is nothing more to fetch.
        Public Sub [Get]()
        End Sub

        ''' <summary>
        ''' A property name that was never set gives Nothing in this stub. In System.Management,
        ''' asking a ManagementObject for a property it does not have throws a ManagementException
        ''' instead.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal sPropertyName As String) As Object
            Get
                Dim oValue As Object = Nothing
                m_oProperties.TryGetValue(sPropertyName, oValue)
                Return oValue
            End Get
        End Property
    End Class

End Namespace
