' Finds the mail exchanger host names of a domain through the Windows DNS API. GetMXRecords runs
' DnsQuery_W for MX records, walks the returned native linked list through each record's pNext
' pointer, copies every MX exchange name into a managed string and then frees the whole list.
' GetSingleMXRecord calls it and picks one name at random, returning Nothing when the lookup fails
' or finds none. The overloads without options bypass the DNS cache.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Namespace DnsUtils

    Friend Class DnsMx

#Region "private constants, structs and functions from DNSApi.dll"

        ''' <summary>
        ''' Values are bit flags that may be combined with Or and are passed straight to DnsQuery as
        ''' its options.
        ''' </summary>
        Public Enum QueryOptions
            None = 0
            DNS_QUERY_ACCEPT_TRUNCATED_RESPONSE = &H1
            DNS_QUERY_BYPASS_CACHE = &H8
            DNS_QUERY_DONT_RESET_TTL_VALUES = &H100000
            DNS_QUERY_NO_HOSTS_FILE = &H40
            DNS_QUERY_NO_LOCAL_NAME = &H20
            DNS_QUERY_NO_NETBT = &H80
            DNS_QUERY_NO_RECURSION = &H4
            DNS_QUERY_NO_WIRE_QUERY = &H10
            DNS_QUERY_RESERVED = &HFF000000
            DNS_QUERY_RETURN_MESSAGE = &H200
            DNS_QUERY_STANDARD = &H0
            DNS_QUERY_TREAT_AS_FQDN = &H1000
            DNS_QUERY_USE_TCP_ONLY = &H2
            DNS_QUERY_WIRE_ONLY = &H100
        End Enum

        Private Enum QueryTypes
            ''' <summary>
            ''' &amp;HF is 15, the DNS record type code for MX.
            ''' </summary>
            DNS_TYPE_MX = &HF
        End Enum

        ''' <summary>
        ''' Fields follow the native record header and then the MX data in order; PtrToStructure
        ''' reads them by position, so reordering or resizing a field shifts every later one.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)>
        Private Structure MXRecord
            Dim pNext As IntPtr
            Dim pName As String
            Dim wType As Short
            Dim wDataLength As Short
            Dim flags As Integer
            Dim dwTtl As Integer
            Dim dwReserved As Integer
            'MX Record
            Dim pNameExchange As IntPtr
            Dim wPreference As Short
            Dim Pad As Short
        End Structure

        <DllImport("dnsapi.dll", EntryPoint:="DnsRecordListFree", CharSet:=CharSet.Auto, SetLastError:=true, ThrowOnUnmappableChar:=true)> Private Shared Sub DnsRecordListFree(pRecordList As IntPtr, FreeType As Int32)
        End Sub

        ''' <summary>
        ''' A zero result means success; any other value is a Win32 error code that GetMXRecords
        ''' turns into a Win32Exception.
        ''' </summary>
        <DllImport("dnsapi.dll", EntryPoint:="DnsQuery_W", CharSet:=CharSet.Unicode,SetLastError:=True,ExactSpelling:=True, ThrowOnUnmappableChar:=True)> Private Shared Function DnsQuery(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef pszName As String, wType As QueryTypes, options As  QueryOptions,
        aipServers As Integer, ByRef ppQueryResults As IntPtr,
        pReserved As Integer) As Integer

        End Function
#End Region

#Region "public GetMXRecords"

        Public Shared Function GetSingleMXRecord(domain As String) As  String
            Return GetSingleMXRecord(domain, QueryOptions.DNS_QUERY_BYPASS_CACHE)
        End Function

        Public Shared Function GetSingleMXRecord(domain As String, queryOptions As QueryOptions) As String
            Try
                Dim allValues As String() = GetMXRecords(domain, queryOptions)

                If allValues IsNot Nothing Then
                    ' Random.Next's upper bound is exclusive, so with three names the index is 0,
                    ' 1 or 2.
                    If allValues.Length > 1 Then
                        Dim r As New Random()
                        Return allValues(r.Next(0, allValues.Length))
                    Else
                        ' An empty result throws here; the Catch below swallows that and any DNS
                        ' error, so the method returns Nothing.
                        Return allValues(0)
                    End If
                End If
            Catch
                'Bury Dns exception
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Queries a domain for all of its MX records.
        ''' </summary>
        Public Shared Overloads Function GetMXRecords(domain As String) As String()
            Return GetMXRecords(domain, QueryOptions.DNS_QUERY_BYPASS_CACHE)
        End Function

        Public Shared Overloads Function GetMXRecords(domain As String, queryOptions As QueryOptions) As String()
            Dim ptrDefault As IntPtr = IntPtr.Zero
            Dim ptrCurrent As IntPtr = IntPtr.Zero

            ' The native API is only called on Win32NT platforms; anything else throws
            ' NotSupportedException.
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
                Throw New NotSupportedException()
            End If

            Dim list As New ArrayList()
            Dim finalResult As Integer
            finalResult = DnsQuery(domain, QueryTypes.DNS_TYPE_MX, queryOptions, 0, ptrDefault, 0)
            If finalResult <> 0 Then
                Throw New Win32Exception(finalResult)
            End If


            ptrCurrent = ptrDefault

            While Not (ptrCurrent.Equals(IntPtr.Zero))
                Dim MxRec As MXRecord

                ' Copies one native record into a managed MXRecord; its pNext is read at the end
                ' of the loop to reach the following record, and a zero pointer ends the list.
                Dim nextObj As Object = Marshal.PtrToStructure(ptrCurrent, GetType(MXRecord))


                If nextObj IsNot Nothing Then
                    MxRec = DirectCast(nextObj, MXRecord)
                Else
                    MxRec = New MXRecord()
                End If

                ' Only records of type DNS_TYPE_MX are kept; other records in the list are skipped.
                If MxRec.wType = QueryTypes.DNS_TYPE_MX Then
                    list.Add(Marshal.PtrToStringAuto(MxRec.pNameExchange))
                End If
                ptrCurrent = MxRec.pNext
            End While

            ' All names are copied into managed strings before the native list is released. Free
            ' type 1 releases every record of the list and its strings.
            DnsRecordListFree(ptrDefault, 1)
            Return DirectCast(list.ToArray(GetType(String)), String())
        End Function

#End Region

    End Class
End namespace
