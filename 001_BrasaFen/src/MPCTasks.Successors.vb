' Reads one Project task's successor list into module-level per-task arrays, with up to five
' successor references and their link types kept for each task index. GetSuccessors splits the
' task's UniqueIDSuccessors text and qualifies entries that lack ".mpp" with
' Currentsubprojectname. It strips a trailing FS, SS, SF or FF code and stores the entries in slot
' currenttask of the Successor1–successor5 arrays, their type arrays and nSuccessors. Callers must
' set currenttask and Currentsubprojectname before each call.
Imports System.Threading.Thread
Imports System
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Core
Imports System.threading
Imports Microsoft


Partial Module MPCTasks
    Public Sub GetSuccessors(ByRef tsk As Task, ByVal ObjProject As Project, ByVal objMilestones As Object)


        Dim ss(5) As String 'successors
        Dim Successortypes(5) As Integer


        Dim separtor As String
FNname = "GetSuccessors"
Logthis("1", "GetSuccessors", objMilestones)
        ' The application's list separator is only the default; a comma or semicolon found in the
        ' text overrides it, and a semicolon wins if both appear.
        separtor = ObjProject.Application.ListSeparator
        Try
            Dim Pos, Typ As Integer
            Dim sources() As String
FNname = "GetSuccessors"
errortext = "Start"

            If InStr(tsk.UniqueIDSuccessors, ",") > 0 Then separtor = ","
            If InStr(tsk.UniqueIDSuccessors, ";") > 0 Then separtor = ";"


            ' The Project successor count only decides whether to parse at all; the stored count
            ' is recomputed from the split result and capped at five.
            Numberofsuccessors = Smarterc1int(tsk.SuccessorTasks.Count)
            If Numberofsuccessors > 5 Then Numberofsuccessors = 5

            If Numberofsuccessors > 0 Then
                sources = Split(tsk.UniqueIDSuccessors, separtor)
                Numberofsuccessors = UBound(sources) + 1
                If Numberofsuccessors < 1 Then
                    separtor = ";"
                    sources = Split(tsk.UniqueIDSuccessors, separtor)
                    Numberofsuccessors = UBound(sources) + 1
                End If


                If Numberofsuccessors > 5 Then Numberofsuccessors = 5
                If Numberofsuccessors > 0 Then
                    ' ss and Successortypes are used from index 1, so index 0 stays empty.
                    For Pos = 1 To Numberofsuccessors
                        ' Link type 1 (FS) is the default when no type code is found.
                        Successortypes(Pos) = 1

                        If InStr(1, sources(Pos - 1), ".mpp") < 1 Then
                            ss(Pos) = Currentsubprojectname & "\" & sources(Pos - 1)
                        Else
                            ss(Pos) = sources(Pos - 1)
                        End If


                        Dim ex As Integer = 0
                        Dim ex1 As Integer = 0
                        ' A code counts only past position 5 and after any ".mpp", so letters
                        ' inside a file name are ignored. Example: "C:\P.mpp\7FF" gives ex=5 and
                        ' "FF" at 11, so the entry becomes "C:\P.mpp\7" with type 4.
                        ex = InStr(ss(Pos), ".mpp")
                        ex1 = InStr(ss(Pos), "FS")
                        If ex1 > 5 And ex1 > ex Then
                            ss(Pos) = Left(ss(Pos), ex1 - 1)
                            Successortypes(Pos) = 1
                        End If
                        ' Checks run in the order FS, SS, SF, FF, so a later match cuts the
                        ' already shortened text again and overrides the type.
                        ex1 = InStr(ss(Pos), "SS")
                        If ex1 > 5 And ex1 > ex Then
                            ss(Pos) = Left(ss(Pos), ex1 - 1)
                            Successortypes(Pos) = 2
                        End If
                        ex1 = InStr(ss(Pos), "SF")
                        If ex1 > 5 And ex1 > ex Then
                            ss(Pos) = Left(ss(Pos), ex1 - 1)
                            Successortypes(Pos) = 3
                        End If

                        ex1 = InStr(ss(Pos), "FF")
                        If ex1 > 5 And ex1 > ex Then
                            ss(Pos) = Left(ss(Pos), ex1 - 1)
                            Successortypes(Pos) = 4
                        End If



                    Next Pos
                End If
            End If

            ' Preserve keeps earlier tasks' entries while making room for index currenttask.
            ReDim Preserve Successor1(currenttask + 1)
            ReDim Preserve Successor2(currenttask + 1)
            ReDim Preserve Successor3(currenttask + 1)
            ReDim Preserve Successor4(currenttask + 1)
            ReDim Preserve successor5(currenttask + 1)
            ReDim Preserve Successor1type(currenttask + 1)
            ReDim Preserve Successor2type(currenttask + 1)
            ReDim Preserve Successor3type(currenttask + 1)
            ReDim Preserve Successor4type(currenttask + 1)
            ReDim Preserve successor5type(currenttask + 1)
            ReDim Preserve nSuccessors(currenttask + 1)


            ' Slots past the count are not cleared, so readers should go by nSuccessors.
            nSuccessors(currenttask) = Numberofsuccessors

            If Numberofsuccessors > 0 Then
                Successor1(currenttask) = ss(1)
                Successor1type(currenttask) = Successortypes(1)
            End If
            If Numberofsuccessors > 1 Then
                Successor2(currenttask) = ss(2)
                Successor2type(currenttask) = Successortypes(2)
            End If
            If Numberofsuccessors > 2 Then
                Successor3(currenttask) = ss(3)
                Successor3type(currenttask) = Successortypes(3)
            End If
            If Numberofsuccessors > 3 Then
                Successor4(currenttask) = ss(4)
                Successor4type(currenttask) = Successortypes(4)
            End If
            If Numberofsuccessors > 4 Then
                successor5(currenttask) = ss(5)
                successor5type(currenttask) = Successortypes(5)
            End If
            nSuccessors(currenttask) = Numberofsuccessors
        Catch ex As Exception
            ' On any failure the error is only logged; the arrays may be partly written and
            ' execution continues.
            Dim s = "E1"
Logerrormessage(s, "getsuccessors")
        End Try
errortext = "finish"
    End Sub



End Module
