' Stand-in for VB's GetObject(path) moniker binding as COM does it here: a chart file opens in the
' chart program stand-in (MilestonesChart, the open one if that file is already open), a Project file
' (.mpp/.mpt/.xml) opens in the running Project stand-in. The modules sit in the namespaces of the two
' parts (ProjectAddIn1, BrasaFen), so their unqualified GetObject calls bind here.
Imports System.IO

Partial Public Class StandInGetObject

    Private Shared ReadOnly ProjectExtensions As String() = {".mpp", ".mpt", ".xml", ".mpx"}

    ''' <summary>Opens the file in the stand-in that owns its kind and returns that object.</summary>
    Public Shared Function Open(pathName As String, className As String) As Object
        If String.IsNullOrEmpty(pathName) Then
            ' GetObject(, "Milestones"): the running chart program; GetObject("", class): a new one.
            If pathName Is Nothing AndAlso MilestonesChart.OpenCharts.Count > 0 Then Return MilestonesChart.OpenCharts(0)
            If pathName Is Nothing Then Throw New Exception("GetObject: no running object of class " & className)
            Return New MilestonesChart()
        End If
        Dim local = MilestonesChart.LocalPath(pathName)
        If ProjectExtensions.Contains(Path.GetExtension(local).ToLowerInvariant()) Then
            Dim project As Object = Nothing
            OpenProjectFile(local, project)
            If project Is Nothing Then Throw New NotSupportedException("GetObject: no Project stand-in to open " & pathName)
            Return project
        End If
        If Not File.Exists(local) Then Throw New FileNotFoundException("GetObject: file not found", pathName)
        Dim full = Path.GetFullPath(local)
        Dim already = MilestonesChart.OpenCharts.FirstOrDefault(
            Function(c) c.FilePath <> "" AndAlso String.Equals(Path.GetFullPath(c.FilePath), full, StringComparison.OrdinalIgnoreCase))
        If already IsNot Nothing Then Return already
        Dim chart As New MilestonesChart()
        chart.loadfile(local)
        If chart.FilePath = "" Then
            chart.close("nosave")
            Throw New IOException("GetObject: not a chart file: " & pathName)
        End If
        Return chart
    End Function

    ''' <summary>Implemented in GetObjectProject.vb (built once the Project stand-in is in); without it
    ''' Project files are not opened.</summary>
    Partial Private Shared Sub OpenProjectFile(path As String, ByRef project As Object)
    End Sub
End Class

Namespace ProjectAddIn1
    Public Module StandInGetObjectModule
        Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
            Return StandInGetObject.Open(PathName, [Class])
        End Function
    End Module
End Namespace

Namespace BrasaFen
    Public Module StandInGetObjectModule
        Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
            Return StandInGetObject.Open(PathName, [Class])
        End Function
    End Module
End Namespace
