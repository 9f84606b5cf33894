' Declares native Windows entry points in two modules: one walks top-level windows and reads their
' titles and class names, the other captures a window's image into memory. The capture calls work
' as a set: GetDC supplies a screen DC, CreateCompatibleDC makes a memory DC, a DIB section is
' selected into it, and PrintWindow draws the window there. Each handle must be freed by its
' paired call: ReleaseDC for GetDC, DeleteDC for CreateCompatibleDC, and DeleteObject for the DIB
' section.
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' user32 window enumeration used by the BarTender helper to find its open windows.
''' Windows only: on other systems these calls throw DllNotFoundException / EntryPointNotFoundException.
''' </summary>
Public Module Win32API

    ''' <summary>
    ''' EnumWindows calls this once for each top-level window, passing its own lParam through;
    ''' returning False stops the enumeration early.
    ''' </summary>
    Public Delegate Function EnumWindowsCallback(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean

    <DllImport("user32.dll")> _
    Public Function EnumWindows(ByVal callback As EnumWindowsCallback, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Copies at most nMaxCount - 1 characters plus a terminator, so the builder's capacity must be
    ''' at least nMaxCount; it returns the count copied, or 0 when there is no title.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Function GetWindowText(ByVal hWnd As Integer, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Function GetClassName(ByVal hWnd As Integer, ByVal lpClassName As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function

End Module

''' <summary>
''' user32/gdi32 calls used to print a form: its image is drawn into a DIB section with PrintWindow.
''' Windows only.
''' </summary>
Public Module Win32APICall

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure BITMAPINFOHEADER
        ''' <summary>
        ''' Must hold the structure's size, 40 bytes, or CreateDIBSection fails.
        ''' </summary>
        Public biSize As Integer
        Public biWidth As Integer
        ''' <summary>
        ''' A positive height gives a bottom-up bitmap, and a negative one gives a top-down bitmap.
        ''' </summary>
        Public biHeight As Integer
        Public biPlanes As Short
        Public biBitCount As Short
        Public biCompression As Integer
        Public biSizeImage As Integer
        Public biXPelsPerMeter As Integer
        Public biYPelsPerMeter As Integer
        Public biClrUsed As Integer
        Public biClrImportant As Integer
    End Structure

    <DllImport("user32.dll")> _
    Public Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Public Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function

    <DllImport("user32.dll")> _
    Public Function PrintWindow(ByVal hWnd As IntPtr, ByVal hdcBlt As IntPtr, ByVal nFlags As Integer) As Boolean
    End Function

    <DllImport("gdi32.dll")> _
    Public Function CreateCompatibleDC(ByVal hDC As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll")> _
    Public Function CreateDIBSection(ByVal hdc As IntPtr, ByRef pbmi As BITMAPINFOHEADER, ByVal iUsage As Integer, ByRef ppvBits As IntPtr, ByVal hSection As IntPtr, ByVal dwOffset As Integer) As IntPtr
    End Function

    <DllImport("gdi32.dll")> _
    Public Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll")> _
    Public Function PatBlt(ByVal hdc As IntPtr, ByVal nXLeft As Integer, ByVal nYLeft As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal dwRop As Integer) As Boolean
    End Function

    <DllImport("gdi32.dll")> _
    Public Function DeleteDC(ByVal hDC As IntPtr) As Boolean
    End Function

    <DllImport("gdi32.dll")> _
    Public Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function

End Module
