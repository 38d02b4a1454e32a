' Reads the screen resolution through the GDI GetDeviceCaps call and derives scaling values from
' it. Each function opens a Graphics on the desktop window handle and borrows its HDC. It reads
' capability indices and releases the HDC before the Using block disposes the Graphics.
Imports System.Drawing

Public Module modGraphics

    Public Function getLocalDpi() As Single
        Dim SizeOS As Size = New Size(0, 0)
        Dim SizeNormal As Size = New Size(0, 0)
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Dim hDC As IntPtr = g.GetHdc
            SizeOS.Width = GetDeviceCaps(hDC, DESKTOPHORZRES)
            SizeOS.Height = GetDeviceCaps(hDC, DESKTOPVERTRES)


            SizeNormal.Width = GetDeviceCaps(hDC, HORZRES)
            SizeNormal.Height = GetDeviceCaps(hDC, VERTRES)
            g.ReleaseHdc(hDC)
        End Using

        ' Divides the real desktop height by the height the DC reports for this process. For
        ' example, 2160 / 1080 gives 2.0, and the Double quotient narrows to Single.
        Return SizeOS.Height / SizeNormal.Height


    End Function
    Public Function getRezFactor(ByVal IsLandscape As Boolean) As Single
        Dim SizeLocal As Size = New Size(0, 0)
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Dim hDC As IntPtr = g.GetHdc
            SizeLocal.Width = GetDeviceCaps(hDC, DESKTOPHORZRES)
            SizeLocal.Height = GetDeviceCaps(hDC, DESKTOPVERTRES)
            g.ReleaseHdc(hDC)
        End Using

        Dim res As Single
        ' Scales against a 1080-pixel reference height in landscape and 1920 in portrait. For
        ' example, a 2160-pixel desktop gives 0.5 in landscape.
        If IsLandscape Then
            res = 1080 / SizeLocal.Height
        Else
            res = 1920 / SizeLocal.Height
        End If
        Return res
    End Function


    Public Function getRez() As Size
        Dim SizeLocal As Size = New Size(0, 0)
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Dim hDC As IntPtr = g.GetHdc
            SizeLocal.Width = GetDeviceCaps(hDC, DESKTOPHORZRES)
            SizeLocal.Height = GetDeviceCaps(hDC, DESKTOPVERTRES)
            g.ReleaseHdc(hDC)
        End Using
        Return SizeLocal
    End Function
    Private Declare Function GetDeviceCaps Lib "gdi32.dll" _
           (ByVal hdc As System.IntPtr, ByVal nIndex As Integer) As Integer
    Private Const DESKTOPVERTRES As Integer = &H75
    Private Const DESKTOPHORZRES As Integer = &H76
    Private Const HORZRES As Integer = 8
    Private Const VERTRES As Integer = 10
End Module
