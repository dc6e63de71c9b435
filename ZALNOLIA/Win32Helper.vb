' Exposes two user32 window calls as shared methods: one brings a window to the foreground, the
' other sets its show state by command number; both record the Win32 last error.
Imports System.Runtime.InteropServices

Public NotInheritable Class Win32Helper

    <DllImport("user32.dll", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall, SetLastError:=True)> _
    Public Shared Function SetForegroundWindow(ByVal handle As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall, SetLastError:=True)> _
    Public Shared Function ShowWindow(ByVal handle As IntPtr, ByVal  nCmd  As Int32) As Boolean
    End Function


End Class
