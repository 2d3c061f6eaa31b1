' Stand-in for the Managed Windows API library (ManagedWinapi.dll) on X11. That library calls
' Windows' user32, which this machine lacks; this one does the same work on the X window system
' through libX11, with only the members that O-link calls. HWnd is the X window id.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports System.Text

Namespace ManagedWinapi.Windows

    ''' <summary>
    ''' EnabledOnly is never read here, so disabled windows are returned as well; the library's own
    ''' FromPointEx passes over disabled windows when EnabledOnly is True.
    ''' </summary>
    Public Class SystemWindow

        Private Shared _display As IntPtr = IntPtr.Zero
        Private ReadOnly _hwnd As IntPtr

        Public Sub New(ByVal HWnd As IntPtr)
            _hwnd = HWnd
        End Sub

        Public ReadOnly Property HWnd As IntPtr
            Get
                Return _hwnd
            End Get
        End Property

        ''' <summary>
        ''' A window whose parent is the root window has a parent of handle 0.
        ''' </summary>
        Public ReadOnly Property Parent As SystemWindow
            Get
                Dim root, parentWindow As IntPtr
                Dim children As IntPtr
                Dim count As Integer
                If _hwnd = IntPtr.Zero OrElse XQueryTree(Display, _hwnd, root, parentWindow, children, count) = 0 Then Return New SystemWindow(IntPtr.Zero)
                If children <> IntPtr.Zero Then XFree(children)
                If parentWindow = root Then parentWindow = IntPtr.Zero
                Return New SystemWindow(parentWindow)
            End Get
        End Property

        ''' <summary>
        ''' The class of WM_CLASS, "" when unset.
        ''' </summary>
        Public ReadOnly Property ClassName As String
            Get
                Dim hint As XClassHint
                If _hwnd = IntPtr.Zero OrElse XGetClassHint(Display, _hwnd, hint) = 0 Then Return ""
                Dim result As String = If(hint.res_class = IntPtr.Zero, "", Marshal.PtrToStringAnsi(hint.res_class))
                If hint.res_name <> IntPtr.Zero Then XFree(hint.res_name)
                If hint.res_class <> IntPtr.Zero Then XFree(hint.res_class)
                Return result
            End Get
        End Property

        ''' <summary>
        ''' _NET_WM_NAME in UTF-8, else WM_NAME, "" when unset.
        ''' </summary>
        Public ReadOnly Property Title As String
            Get
                Dim data() As Byte = GetProperty("_NET_WM_NAME")
                If data IsNot Nothing Then Return Encoding.UTF8.GetString(data)
                data = GetProperty("WM_NAME")
                If data Is Nothing Then Return ""
                Return Encoding.GetEncoding(28591).GetString(data)
            End Get
        End Property

        ''' <summary>
        ''' The process whose id _NET_WM_PID holds; Nothing when there is none or it has ended.
        ''' </summary>
        Public ReadOnly Property Process As System.Diagnostics.Process
            Get
                Dim data() As Byte = GetProperty("_NET_WM_PID")
                If data Is Nothing OrElse data.Length < 4 Then Return Nothing
                Try
                    Return System.Diagnostics.Process.GetProcessById(BitConverter.ToInt32(data, 0))
                Catch ex As ArgumentException
                    Return Nothing
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Every descendant, depth first, in the order XQueryTree gives the children.
        ''' </summary>
        Public ReadOnly Property AllDescendantWindows As SystemWindow()
            Get
                Dim result As New List(Of SystemWindow)
                For Each child As IntPtr In Children(_hwnd)
                    Dim window As New SystemWindow(child)
                    result.Add(window)
                    result.AddRange(window.AllDescendantWindows)
                Next
                Return result.ToArray()
            End Get
        End Property

        Public Shared ReadOnly Property AllToplevelWindows As SystemWindow()
            Get
                Dim result As New List(Of SystemWindow)
                For Each child As IntPtr In Children(XDefaultRootWindow(Display))
                    result.Add(New SystemWindow(child))
                Next
                Return result.ToArray()
            End Get
        End Property

        ''' <summary>
        ''' The deepest mapped window under the screen point, or with Toplevel the root's child
        ''' that holds it.
        ''' </summary>
        Public Shared Function FromPointEx(ByVal x As Integer, ByVal y As Integer, ByVal Toplevel As Boolean, ByVal EnabledOnly As Boolean) As SystemWindow
            Dim root As IntPtr = XDefaultRootWindow(Display)
            Dim current As IntPtr = root
            Dim child As IntPtr
            Dim dx, dy As Integer
            Do
                If XTranslateCoordinates(Display, root, current, x, y, dx, dy, child) = 0 OrElse child = IntPtr.Zero Then Exit Do
                current = child
            Loop Until Toplevel
            Return New SystemWindow(If(current = root, IntPtr.Zero, current))
        End Function

        ''' <summary>
        ''' Asks the window to repaint itself.
        ''' </summary>
        Public Sub Refresh()
            If _hwnd = IntPtr.Zero Then Exit Sub
            XClearArea(Display, _hwnd, 0, 0, 0, 0, True)
            XFlush(Display)
        End Sub

        ''' <summary>
        ''' Draws a frame around the window on the screen, in XOR, so that drawing it again
        ''' removes it.
        ''' </summary>
        Public Sub Highlight()
            If _hwnd = IntPtr.Zero Then Exit Sub
            Dim root As IntPtr = XDefaultRootWindow(Display)
            Dim geometryRoot, child As IntPtr
            Dim gx, gy, x, y As Integer
            Dim width, height, border, depth As UInteger
            If XGetGeometry(Display, _hwnd, geometryRoot, gx, gy, width, height, border, depth) = 0 Then Exit Sub
            XTranslateCoordinates(Display, _hwnd, root, 0, 0, x, y, child)
            Dim gc As IntPtr = XCreateGC(Display, root, UIntPtr.Zero, IntPtr.Zero)
            XSetFunction(Display, gc, 6) ' GXxor
            XSetSubwindowMode(Display, gc, 1) ' IncludeInferiors
            XSetForeground(Display, gc, New UIntPtr(&HFFFFFFUI))
            XSetLineAttributes(Display, gc, 3, 0, 0, 0)
            XDrawRectangle(Display, root, gc, x + 1, y + 1, Math.Max(CInt(width) - 3, 1), Math.Max(CInt(height) - 3, 1))
            XFreeGC(Display, gc)
            XFlush(Display)
        End Sub

        Private Shared ReadOnly Property Display As IntPtr
            Get
                If _display = IntPtr.Zero Then _display = XOpenDisplay(Nothing)
                Return _display
            End Get
        End Property

        Private Shared Function Children(ByVal Window As IntPtr) As IntPtr()
            Dim root, parentWindow, list As IntPtr
            Dim count As Integer
            If Window = IntPtr.Zero OrElse XQueryTree(Display, Window, root, parentWindow, list, count) = 0 Then Return New IntPtr() {}
            Dim result(count - 1) As IntPtr
            If count > 0 Then Marshal.Copy(list, result, 0, count)
            If list <> IntPtr.Zero Then XFree(list)
            Return result
        End Function

        ''' <summary>
        ''' The bytes of a window property of 8 or 32 bits, or Nothing when it is unset. 32-bit
        ''' items are longs in Xlib's answer; each is cut to its 4 low bytes.
        ''' </summary>
        Private Function GetProperty(ByVal Name As String) As Byte()
            If _hwnd = IntPtr.Zero Then Return Nothing
            Dim actualType, prop As IntPtr
            Dim format As Integer
            Dim items, after As IntPtr
            Dim atom As IntPtr = XInternAtom(Display, Name, True)
            If atom = IntPtr.Zero Then Return Nothing
            If XGetWindowProperty(Display, _hwnd, atom, IntPtr.Zero, New IntPtr(65536), False, IntPtr.Zero, actualType, format, items, after, prop) <> 0 Then Return Nothing
            If prop = IntPtr.Zero Then Return Nothing
            Dim count As Integer = items.ToInt32()
            Dim result() As Byte = Nothing
            If format = 8 Then
                ReDim result(count - 1)
                Marshal.Copy(prop, result, 0, count)
            ElseIf format = 32 AndAlso count > 0 Then
                result = BitConverter.GetBytes(CInt(Marshal.ReadIntPtr(prop).ToInt64() And &HFFFFFFFFL))
            End If
            XFree(prop)
            Return result
        End Function

        <StructLayout(LayoutKind.Sequential)>
        Private Structure XClassHint
            Public res_name As IntPtr
            Public res_class As IntPtr
        End Structure

        <DllImport("libX11")> Private Shared Function XOpenDisplay(ByVal name As String) As IntPtr
        End Function
        <DllImport("libX11")> Private Shared Function XDefaultRootWindow(ByVal display As IntPtr) As IntPtr
        End Function
        <DllImport("libX11")> Private Shared Function XQueryTree(ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XFree(ByVal data As IntPtr) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XGetClassHint(ByVal display As IntPtr, ByVal w As IntPtr, ByRef hint As XClassHint) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XInternAtom(ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
        End Function
        <DllImport("libX11")> Private Shared Function XGetWindowProperty(ByVal display As IntPtr, ByVal w As IntPtr, ByVal prop As IntPtr, ByVal offset As IntPtr, ByVal length As IntPtr, ByVal delete As Boolean, ByVal reqType As IntPtr, ByRef actualType As IntPtr, ByRef actualFormat As Integer, ByRef items As IntPtr, ByRef bytesAfter As IntPtr, ByRef data As IntPtr) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XTranslateCoordinates(ByVal display As IntPtr, ByVal src As IntPtr, ByVal dest As IntPtr, ByVal x As Integer, ByVal y As Integer, ByRef destX As Integer, ByRef destY As Integer, ByRef child As IntPtr) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XGetGeometry(ByVal display As IntPtr, ByVal d As IntPtr, ByRef root As IntPtr, ByRef x As Integer, ByRef y As Integer, ByRef width As UInteger, ByRef height As UInteger, ByRef border As UInteger, ByRef depth As UInteger) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XClearArea(ByVal display As IntPtr, ByVal w As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal width As UInteger, ByVal height As UInteger, ByVal exposures As Boolean) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XCreateGC(ByVal display As IntPtr, ByVal d As IntPtr, ByVal mask As UIntPtr, ByVal values As IntPtr) As IntPtr
        End Function
        <DllImport("libX11")> Private Shared Function XSetFunction(ByVal display As IntPtr, ByVal gc As IntPtr, ByVal func As Integer) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XSetSubwindowMode(ByVal display As IntPtr, ByVal gc As IntPtr, ByVal mode As Integer) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XSetForeground(ByVal display As IntPtr, ByVal gc As IntPtr, ByVal pixel As UIntPtr) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XSetLineAttributes(ByVal display As IntPtr, ByVal gc As IntPtr, ByVal width As UInteger, ByVal lineStyle As Integer, ByVal capStyle As Integer, ByVal joinStyle As Integer) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XDrawRectangle(ByVal display As IntPtr, ByVal d As IntPtr, ByVal gc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal width As UInteger, ByVal height As UInteger) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XFreeGC(ByVal display As IntPtr, ByVal gc As IntPtr) As Integer
        End Function
        <DllImport("libX11")> Private Shared Function XFlush(ByVal display As IntPtr) As Integer
        End Function

    End Class

End Namespace
