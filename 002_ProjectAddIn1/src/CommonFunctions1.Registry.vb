' Reads and writes application settings through the VB GetSetting/SaveSetting store, always under
' the same application and section names, with each key lowercased so reads and writes meet.
' String settings come back unchanged, while integer settings are parsed by SmartStringToInt.
' Logthis and showmessage send text to the debug log of OBJMilestonesTemp and do nothing while it
' is Nothing. IsBlank decides when Setcommonuniqueid falls back to a default field name.
Option Strict Off
Option Explicit On

Imports ToDoItemLib
Imports Microsoft.Office.Core
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
imports pjrtns.globalitems
imports pjrtns.mpcwizmain

Partial Public Module CommonFunctions1

    Public Sub Logthis(ByVal whattolog As String, ByVal functionX As String)
        ' With no log target the call is skipped, and any logging error is swallowed so callers
        ' are never interrupted.
        If OBJMilestonesTemp Is Nothing Then Exit Sub
        Try
            OBJMilestonesTemp.AddDebugLogEntry(" logging: " & whattolog & " | fn: " & functionX)
        Catch ex As Exception

        End Try

    End Sub

    Public Function Getregistrysettinginteger(ByRef keyname As String, ByRef defaultvalue As String) As Integer
        fnname = "getregistrysetting"

        Getregistrysettinginteger = 0
        Dim retvalstr As String = GetSetting("milestones", "milespc", LCase(keyname), defaultvalue)
        Try
            ' The parse fallback is 1, not defaultvalue: a stored "abc" yields 1, while
            ' defaultvalue "5" gives 5 only when the key is missing.
            Getregistrysettinginteger = SmartStringToInt(retvalstr, 1)
        Catch ex As Exception
            Call Logerrormessage("E1", "Getregistrysettinginteger")
        End Try

    End Function

    Public Function SmartStringToInt(stringin As String, defaultreturn As Integer) As Integer

        SmartStringToInt = defaultreturn

        Try

            If IsNumeric(stringin) Then
                ' CInt rounds, so "3.7" gives 4; an overflowing value throws, is logged, and
                ' leaves defaultreturn as the result.
                SmartStringToInt = CInt(stringin)
            End If
        Catch ex As Exception
            Call Logerrormessage("1", "  SmartStringToInt")
        End Try


    End Function


    ''' <summary>
    ''' Key names are lowercased here and in Saveregistrysetting, so a key written as "Selectionflag"
    ''' is read as "SelectionFlag" also where the settings store tells case apart (Mono).
    ''' </summary>
    Public Function Getregistrysetting(ByRef keyname As String, ByRef defaultvalue As String) As String
        fnname = "getregistrysetting"
        Getregistrysetting = GetSetting("milestones", "milespc", LCase(keyname), defaultvalue)

    End Function


    Public Sub Setcommonuniqueid(ByVal refreshwith As String)

        ' A value such as "id" (under 3 characters) or all spaces becomes "uniqueid".
        If IsBlank(refreshwith) Or (Len(refreshwith) < 3) Then refreshwith = "uniqueid" 'to ensure some kind of default value


        Dim keyname As String = "projectrefreshvariable"
        Call Saveregistrysetting(keyname, refreshwith)

        ' The same value goes under a second key so both settings stay in step.
        keyname = "TaskIDField_Linking"
        Call Saveregistrysetting(keyname, refreshwith)
    End Sub

    Public Function Saveregistrysetting(ByRef keyname As String, ByRef valtosave As String) As Integer

        Try
            If valtosave IsNot Nothing Then
                SaveSetting("milestones", "milespc", LCase(keyname), valtosave)

            Else
                ' Nothing is stored as an empty string, so later reads return "" rather than their
                ' default.
                SaveSetting("milestones", "milespc", LCase(keyname), "")

            End If
        Catch ex As Exception
        End Try


    End Function


    Public Function IsBlank(ByRef MyString As String) As Boolean
        IsBlank = True

        If Len(MyString) < 1 Then IsBlank = True : Exit Function

        Dim i As Integer

        ' Only spaces count as blank; a tab makes the string non-blank, and Nothing has length 0
        ' so it is blank.
        For i = 1 To Len(MyString)

            If Mid$(MyString, i, 1) <> " " Then IsBlank = False : Exit Function

        Next

    End Function

    Public Sub showmessage(ByVal msgstring As String)
        If OBJMilestonesTemp Is Nothing Then Exit Sub
        Try
            OBJMilestonesTemp.AddDebugLogEntry(msgstring)
        Catch ex As Exception

        End Try
    End Sub

End Module
