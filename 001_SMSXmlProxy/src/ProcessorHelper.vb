' Asks Windows for the native processor architecture through GetNativeSystemInfo and maps the
' numeric code it returns onto the ProcessorArchitecture enum from System.Reflection. Codes other
' than the three declared constants come back as ProcessorArchitecture.None.
Imports System
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' Class to help get the processor architecture without .Net 4.0
''' </summary>
Module ProcessorHelper

#Region " Private API to support GetProcessorArchitecture "

    Private Const PROCESSOR_ARCHITECTURE_AMD64 As Integer = 9
    Private Const PROCESSOR_ARCHITECTURE_IA64 As Integer = 6
    Private Const PROCESSOR_ARCHITECTURE_INTEL As Integer = 0

    ''' <summary>
    ''' Sequential layout keeps the fields in the order the native call writes them; the IntPtr
    ''' members take 4 or 8 bytes with the process bitness, so the structure size follows the native
    ''' one in either kind of process.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SYSTEM_INFO
        Public wProcessorArchitecture As Short
        Public wReserved As Short
        Public dwPageSize As Integer
        Public lpMinimumApplicationAddress As IntPtr
        Public lpMaximumApplicationAddress As IntPtr
        Public dwActiveProcessorMask As IntPtr
        Public dwNumberOfProcessors As Integer
        Public dwProcessorType As Integer
        Public dwAllocationGranularity As Integer
        Public wProcessorLevel As Short
        Public wProcessorRevision As Short
    End Structure

    <DllImport("kernel32.dll")> _
    Private Sub GetNativeSystemInfo(ByRef lpSystemInfo As SYSTEM_INFO)
    End Sub

#End Region

    ''' <summary>
    ''' Gets the Processor Architecture.
    ''' </summary>
    Public Function GetProcessorArchitecture() As ProcessorArchitecture
        Dim pa As ProcessorArchitecture
        Dim si As New SYSTEM_INFO

        ' The native variant reports the machine's own architecture even when a 32-bit process
        ' runs under WOW64, where plain GetSystemInfo would report x86.
        GetNativeSystemInfo(si)

        Select Case si.wProcessorArchitecture
            Case PROCESSOR_ARCHITECTURE_IA64
                pa = ProcessorArchitecture.IA64
            Case PROCESSOR_ARCHITECTURE_INTEL
                pa = ProcessorArchitecture.X86
            Case PROCESSOR_ARCHITECTURE_AMD64
                pa = ProcessorArchitecture.Amd64
            Case Else
                pa = ProcessorArchitecture.None
        End Select
        Return pa
    End Function

End Module
