Imports System.Runtime.InteropServices


Namespace 헢
Module NativeMethods

    <DllImport("Shell32.dll", EntryPoint:="SHGetStockIconInfo")>
    Public Function SHGetStockIconInfo(ByVal p0 As SHSTOCKICONID, ByVal p1 As SHGSI, ByRef p2 As SHSTOCKICONINFO) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="DestroyIcon", SetLastError:=True)>
    Public Function DestroyIcon(ByVal p0 As System.IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="LoadIcon")>
    Public Function LoadIcon(ByVal p0 As System.IntPtr, ByVal p1 As System.IntPtr) As System.IntPtr
    End Function

    Public Const MAX_PATH As Integer = 260
    Public Function GetStockIconHandle(ByVal 스톡_아이콘 As SHSTOCKICONID) As System.IntPtr

        Dim sii As SHSTOCKICONINFO
        sii = New SHSTOCKICONINFO
        sii.cbSize = CUInt(System.Runtime.InteropServices.Marshal.SizeOf(GetType(SHSTOCKICONINFO)))

        If SHGetStockIconInfo(스톡_아이콘, SHGSI.SHGSI_ICON, sii) = 0 Then
            Return sii.hIcon
        Else
            Return System.IntPtr.Zero
        End If
    End Function


End Module

End Namespace
