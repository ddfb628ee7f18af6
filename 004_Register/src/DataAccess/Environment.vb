Imports System.Runtime.InteropServices

Namespace DataAccess
Module ProcessLookup
    Public Structure ProcessBasicInformation
        Friend ExitStatus As IntPtr
        Friend PebBaseAddress As IntPtr
        Friend Reserved1 As IntPtr
        Friend Reserved2 As IntPtr
        Friend UniqueProcessId As IntPtr
        Friend ParentProcessId As IntPtr

        <DllImport("ntdll.dll", EntryPoint:="NtQueryInformationProcess")>
        Private Shared Function NtQueryInformationProcess(ProcessHandle As IntPtr, ProcessInformationClass As Integer, ByRef ProcessInformation As ProcessBasicInformation, ProcessInformationLength As Integer, ByRef ReturnLength As Integer) As Integer
        End Function

        Public Shared Function GetParentOfCurrentProcess() As Process
            Return GetParentProcessByHandle(Process.GetCurrentProcess().Handle)
        End Function

        Public Shared Function GetParentProcessById(Id As Integer) As Process
            Using Target As Process = Process.GetProcessById(Id)
                Return GetParentProcessByHandle(Target.Handle)
            End Using
        End Function

        Public Shared Function GetParentProcessByHandle(Handle As IntPtr) As Process
            Dim ParentProcess As Process
            Dim Info As New ProcessBasicInformation
            Dim ReturnLength As Integer
            If NtQueryInformationProcess(Handle, 0, Info, Marshal.SizeOf(Info), ReturnLength) <> 0 Then
                ParentProcess = Nothing
            Else
                Try
                    ParentProcess = Process.GetProcessById(Info.ParentProcessId.ToInt32())
                Catch ex As ArgumentException
                    ParentProcess = Nothing
                End Try
            End If
            Return ParentProcess
        End Function
    End Structure
End Module

Module ProcessorInfo
    Private Const ProcessorArchitectureAMD64 As Integer = 9
    Private Const ProcessorArchitectureIA64 As Integer = 6
    Private Const ProcessorArchitectureINTEL As Integer = 0

    Private Declare Sub GetNativeSystemInfo Lib "kernel32.dll" (ByRef Info As SystemInfo)

    Public Function GetProcessorArchitecture() As Reflection.ProcessorArchitecture
        Dim NativeSystemInfo As New SystemInfo
        GetNativeSystemInfo(NativeSystemInfo)

        Select Case NativeSystemInfo.ProcessorArchitecture
            Case ProcessorArchitectureAMD64 : Return Reflection.ProcessorArchitecture.Amd64
            Case ProcessorArchitectureIA64 : Return Reflection.ProcessorArchitecture.IA64
            Case ProcessorArchitectureINTEL : Return Reflection.ProcessorArchitecture.X86
            Case Else : Return Reflection.ProcessorArchitecture.None
        End Select
    End Function

    Private Structure SystemInfo
        Public ProcessorArchitecture As Short
        Public Reserved As Short
        Public PageSize As Integer
        Public MinimumApplicationAddress As IntPtr
        Public MaximumApplicationAddress As IntPtr
        Public ActiveProcessorMask As IntPtr
        Public NumberOfProcessors As Integer
        Public ProcessorType As Integer
        Public AllocationGranularity As Integer
        Public ProcessorLevel As Short
        Public ProcessorRevision As Short
    End Structure
End Module
End Namespace
