''' <summary>
''' Places the add-in's dialogs against Project's window: Project gives its window position in
''' points, the dialogs are placed in screen pixels.
''' </summary>
Public Class MilestonesOptions
    Public Function getthepoint(ByVal ProjectPoint As Point) As Point
        Dim ScreenGraphics As Graphics = Graphics.FromHwnd(IntPtr.Zero)
        getthepoint = New Point(ProjectPoint.X * ScreenGraphics.DpiX / 72, ProjectPoint.Y * ScreenGraphics.DpiY / 72)
        ScreenGraphics.Dispose()
    End Function
End Class
