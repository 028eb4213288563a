' Declares native structures and entry points for the startup form, and provides a DPI-awareness
' routine. MakeAppDpiAware first asks shcore for per-monitor awareness. It falls back to the older
' user32 system-wide call only when that request returns nonzero or throws. Errors from both calls
' are swallowed, so startup continues even if no awareness is set.
Imports System.Runtime.InteropServices

Partial Public Class MainStartup
    Inherits Form

    Private Enum PROCESS_INFORMATION_CLASS
        ProcessBreakOnTermination = 29
    End Enum

    ''' <summary>
    ''' Sequential layout keeps the declared field order when these structures are marshaled to
    ''' native code.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure FILE_INFO_3
        Dim fi3_id As Integer
        Dim fi3_permissions As Integer
        Dim fi3_num_locks As Integer
        Dim fi3_pathname As IntPtr
        Dim fi3_username As IntPtr
    End Structure


    <StructLayout(LayoutKind.Sequential)>
    Private Structure MINIDUMP_EXCEPTION_INFORMATION
        Public ThreadId As UInteger
        Public ExceptionPointers As IntPtr
        ''' <summary>
        ''' By default a Boolean field marshals as a 4-byte Win32 BOOL.
        ''' </summary>
        Public ClientPointers As Boolean
    End Structure

    <DllImport("dbghelp.dll", SetLastError:=True)>
    Private Shared Function MiniDumpWriteDump(hProcess As IntPtr, ProcessId As UInteger, hFile As IntPtr, DumpType As Integer, ByRef ExceptionParam As MINIDUMP_EXCEPTION_INFORMATION, UserStreamParam As IntPtr, CallbackParam As IntPtr) As Boolean
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Shared Function SetProcessInformation(hProcess As IntPtr, ProcessInformationClass As PROCESS_INFORMATION_CLASS, ByRef ProcessInformation As Integer, ProcessInformationSize As Integer) As Boolean
    End Function

    <DllImport("kernel32.dll")>
    Private Shared Function GetCurrentThreadId() As UInteger
    End Function

    Public Structure ControlStruct
        Public Name As String
        Public Position As Point
        Public Size As Size
        Public FontSize As Single
    End Structure

    Public Delegate Sub GetDataGridValue(DataGridView As DataGridView, ColumnNum As Integer, RowNum As Integer)
    Public Delegate Sub GetDataGridValue2(DataGridView As DataGridView, ColumnNum As Integer, RowNum As Integer)
End Class
Public Module DpiHelper
    Private Const PROCESS_PER_MONITOR_DPI_AWARE As Integer = 2

    <DllImport("shcore.dll", SetLastError:=True)>
    Private Function SetProcessDpiAwareness(ByVal awareness As Integer) As Integer
    End Function

    <DllImport("user32.dll")>
    Private Function SetProcessDPIAware() As Boolean
    End Function

    Public Sub MakeAppDpiAware()
        ' If shcore.dll or its entry point is missing, the exception is caught here so the user32
        ' fallback still runs.
        Try
            ' The result is an HRESULT, and zero (S_OK) means per-monitor awareness was applied.
            ' Any other value, such as an error because awareness was already set, falls through
            ' to the fallback.
            Dim result = SetProcessDpiAwareness(PROCESS_PER_MONITOR_DPI_AWARE)
            If result = 0 Then
                Return
            End If
        Catch
        End Try

        ' The fallback sets system-wide awareness only; its Boolean result is ignored.
        Try
            SetProcessDPIAware()
        Catch
        End Try
    End Sub

End Module
