' Reports the processor architecture of the machine. It fills a native SYSTEM_INFO structure
' through a kernel32 call and maps that structure's architecture code onto the reflection
' ProcessorArchitecture enumeration.
Imports System.Runtime.InteropServices
Imports System.Reflection

Module ProcessorHelper
    Private Const PROCESSOR_ARCHITECTURE_AMD64 As Integer = 9
    Private Const PROCESSOR_ARCHITECTURE_IA64 As Integer = 6
    Private Const PROCESSOR_ARCHITECTURE_INTEL As Integer = 0

    ''' <summary>
    ''' Field order and types mirror the native structure layout. The call fills it by reference, so
    ''' reordering or resizing a field shifts every later field.
    ''' </summary>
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

    <DllImport("kernel32.dll")>
    Private Sub GetNativeSystemInfo(ByRef lpSystemInfo As SYSTEM_INFO)
    End Sub

    Public Function GetProcessorArchitecture() As ProcessorArchitecture
        ' see https://msdn.microsoft.com/en-us/library/windows/desktop/ms724958(v=vs.85).aspx for processor architecture constants.
        Dim retVal As ProcessorArchitecture

        Dim si As New SYSTEM_INFO
        ' GetNativeSystemInfo reports the machine's native architecture, so a 32-bit process on a
        ' 64-bit system still sees the AMD64 code.
        GetNativeSystemInfo(si)
        Select Case si.wProcessorArchitecture
            Case PROCESSOR_ARCHITECTURE_AMD64
                retVal = ProcessorArchitecture.Amd64

            Case PROCESSOR_ARCHITECTURE_IA64
                retVal = ProcessorArchitecture.IA64

            Case PROCESSOR_ARCHITECTURE_INTEL
                retVal = ProcessorArchitecture.X86

            ' Any unlisted architecture code yields None rather than an error.
            Case Else
                retVal = ProcessorArchitecture.None
        End Select

        Return retVal
    End Function
End Module
