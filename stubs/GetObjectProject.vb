' Stand-in for GetObject(<Project file>) (see GetObject.vb): opens the file in the running Microsoft
' Project stand-in (Microsoft.Office.Interop.MSProject.Application.Current, started if none runs) with
' FileOpenEx and returns its ActiveProject, as COM would. Left out of the build (Stubs.vbproj) until
' the Project stand-in is in.
Partial Public Class StandInGetObject
    Private Shared Sub OpenProjectFile(path As String, ByRef project As Object)
        Dim app = Microsoft.Office.Interop.MSProject.Application.Current
        If app Is Nothing Then app = New Microsoft.Office.Interop.MSProject.Application()
        If Not app.FileOpenEx(path) Then Throw New IO.FileNotFoundException("GetObject: Project could not open the file", path)
        project = app.ActiveProject
    End Sub
End Class
