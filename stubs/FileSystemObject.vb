' Stand-in for the Windows Scripting runtime's FileSystemObject (COM), created by
' CreateObject("Scripting.FileSystemObject") in MPCResourceGraphs.Overallocated.vb: CreateTextFile,
' and on the returned stream Write and Close, writing the file for real.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting
    <ProgId("Scripting.FileSystemObject"), ComVisible(True)>
    Public Class FileSystemObject
        Public Function CreateTextFile(FileName As Object, Optional Overwrite As Object = True, Optional Unicode As Object = False) As TextStream
            Dim path = MilestonesChart.LocalPath(CStr(FileName))
            If File.Exists(path) AndAlso Not CBool(Overwrite) Then Throw New IOException("File already exists: " & CStr(FileName))
            Return New TextStream(path, CBool(Unicode))
        End Function
    End Class

    Public Class TextStream
        Private _writer As StreamWriter
        Friend Sub New(path As String, unicode As Boolean)
            _writer = New StreamWriter(path, False, If(unicode, Text.Encoding.Unicode, New Text.UTF8Encoding(False)))
        End Sub
        Public Sub Write(Optional text As Object = Nothing)
            _writer.Write(CStr(If(text, "")))
        End Sub
        Public Sub Close()
            If _writer IsNot Nothing Then _writer.Dispose()
            _writer = Nothing
        End Sub
    End Class
End Namespace
