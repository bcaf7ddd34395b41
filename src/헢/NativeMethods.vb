Imports System.Runtime.InteropServices


Namespace 헢
Module NativeMethods

    <DllImport("Shell32.dll", EntryPoint:="SHGetStockIconInfo")>
    Public Function SHGetStockIconInfo(ByVal siid As SHSTOCKICONID, ByVal flags As SHGSI, ByRef info As SHSTOCKICONINFO) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="DestroyIcon", SetLastError:=True)>
    Public Function DestroyIcon(ByVal hIcon As System.IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="LoadIcon")>
    Public Function LoadIcon(ByVal hInstance As System.IntPtr, ByVal iconName As System.IntPtr) As System.IntPtr
    End Function

    ''' <summary>The stock icon's handle (the caller destroys it); IntPtr.Zero where there is no shell32.</summary>
    Public Function LoadIcon(ByVal id As SystemIconId) As System.IntPtr
        Try
            Return GetStockIconHandle(CType(id, SHSTOCKICONID))
        Catch ex As DllNotFoundException
            Return System.IntPtr.Zero
        End Try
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

Public Enum SHSTOCKICONID As UInteger
    SIID_INFO = 79
    SIID_WARNING = 78
    SIID_ERROR = 80
    SIID_HELP = 23
End Enum

Public Enum SystemIconId As UInteger
    Information = SHSTOCKICONID.SIID_INFO
    Warning = SHSTOCKICONID.SIID_WARNING
    [Error] = SHSTOCKICONID.SIID_ERROR
    Question = SHSTOCKICONID.SIID_HELP
End Enum

<Flags>
Public Enum SHGSI As UInteger
    SHGSI_ICON = &H100
    SHGSI_SMALLICON = &H1
End Enum

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
Public Structure SHSTOCKICONINFO
    Public cbSize As UInteger
    Public hIcon As IntPtr
    Public iSysImageIndex As Integer
    Public iIcon As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=NativeMethods.MAX_PATH)>
    Public szPath As String
End Structure

End Namespace
