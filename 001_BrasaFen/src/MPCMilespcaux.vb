' Helpers for building a milestone chart from a Microsoft Project file: they decide whether a task
' passes the current selection filter, push display settings to a late-bound milestones object,
' and keep the shared project and page date bounds in order. Most methods read or write
' module-level state such as SelectionFlag, the enterprise field tables,
' ProjectStartDate/ProjectFinishDate and the earliest/latest day trackers. Most also record their
' own name in MPCWizMain.FNname first. Several catch failures and pass them to Logerrormessage, so
' callers get a default result rather than an exception.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop.MSProject
Partial Module MPCMilespcaux
	
	''' <summary>
	''' Returns True for a missing task and False for an inactive one. It also returns True when the
	''' normalised SelectionFlag is shorter than four characters, meaning no filter applies.
	''' Otherwise it reads the named flag or enterprise field as text and maps it to a Boolean. If
	''' an exception occurs, the result keeps the True set before the Select.
	''' </summary>
	Public Function TaskSelectFlag(ByRef taskin As Task) As Boolean
		
		Dim x As String = vbNullString
		
		
		MPCWizMain.FNname = "TaskSelectFlag"
		
		TaskSelectFlag = True
		If taskin Is Nothing Then
			Exit Function
		End If
		If taskin.Active = False Then
			TaskSelectFlag = False
			Exit Function
		End If
		
		' Normalises SelectionFlag in place, so later callers see the changed shared value.
		MPCWizMain.SelectionFlag = MPCWizFns.FixedUpText(MPCWizMain.SelectionFlag)
		If Len(MPCWizMain.SelectionFlag) < 4 Or taskin Is Nothing Then
			TaskSelectFlag = True
			Exit Function
		End If
		
		
		Try
             Select Case MPCWizFns.FixedUpText(MPCWizMain.SelectionFlag)
				
				Case "flag1"
                    x = CStr(taskin.Flag1)
                Case "flag2"
                    x = CStr(taskin.Flag2)
                Case "flag3"
                    x = CStr(taskin.Flag3)
                Case "alltasks", "selectedtasks"
                    x = "True"
                Case "flag4"
                    x = CStr(taskin.Flag4)
                Case "flag5"
                    x = CStr(taskin.Flag5)
                Case "flag6"
                    x = CStr(taskin.Flag6)
                Case "flag7"
                    x = CStr(taskin.Flag7)
                Case "flag8"
                    x = CStr(taskin.Flag8)
                Case "flag9"
                    x = CStr(taskin.Flag9)
                Case "flag10"
                    x = CStr(taskin.Flag10)
                Case "flag11"
                    x = CStr(taskin.Flag11)
                Case "flag12"
                    x = CStr(taskin.Flag12)
                Case "flag13"
                    x = CStr(taskin.Flag13)
                Case "flag14"
                    x = CStr(taskin.Flag14)
                Case "flag15"
                    x = CStr(taskin.Flag15)
                Case "flag16"
                    x = CStr(taskin.Flag16)
                Case "flag17"
                    x = CStr(taskin.Flag17)
                Case "flag18"
                    x = CStr(taskin.Flag18)
                Case "flag19"
                    x = CStr(taskin.Flag19)
                Case "flag20"
                    x = CStr(taskin.Flag20)
                ' For any other name, SelectionFlag is compared with each enterprise field name,
                ' ignoring spaces and case. A match reads the field through its constant with
                ' GetField. There is no Exit For, so the last match wins. With no match, x stays
                ' empty and the task is not selected.
                Case Else
                    If CInt(MPCWizMain.enterprisefieldcount) > 0 Then
                        For index As Integer = 0 To CInt(MPCWizMain.enterprisefieldcount)
                            If LCase(Replace(MPCWizMain.SelectionFlag, " ", "")) = LCase(Replace(MPCWizMain.enterprisefields(index), " ", "")) Then
                                x = taskin.GetField(CInt(MPCWizMain.enterprisecontants(index)))
                            End If
                        Next
                    Else
                        'do nothing
                    End If
            End Select
			' "no"/"yes" match in any case, and "1"/"0" are mapped too. The final test needs
			' exactly "True", so a value such as "true" leaves the task unselected.
			If LCase(x) = "no" Then
				x = "False"
			End If
			If LCase(x) = "yes" Then
				x = "True"
			End If
			If x = "1" Then
				x = "True"
			End If
			If x = "0" Then
				x = "False"
			End If
			
			If x = "True" Then
				TaskSelectFlag = True
			Else
				TaskSelectFlag = False
			End If
		Catch ex As Exception
			MPCWizFns.Logerrormessage("E1g", "TaskSelectFlag")
		End Try
		
	End Function
	Public Sub SetToolBoxSymbolTextTransparent(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
		Dim Idx As Integer
		Try
			
			
			MPCWizMain.FNname = "SetToolBoxSymbolTextTransparent"
			
			
			' Makes the text background transparent for toolbox symbol indexes 1 through 64.
			For Idx = 1 To 64
                ObjMilestones.settoolboxsymbolproperty(Idx, "TextBack", "Transparent")
            Next 
		Catch ex As Exception
			MPCWizFns.Logerrormessage("E1", "SetToolBoxSymbolTextTransparent")
		End Try
    End Sub
    Public Function GetDateFormat(ByVal ObjMilestones As Object) As Integer
        Dim returnvalue As Integer = Nothing
        Dim tempstring As String = ""
        Dim tempint As Integer = Nothing
        MPCWizMain.FNname = "GetDateFormat"
        MPCWizFns.Logthis("1", "GetDateFormat", ObjMilestones)
        Try
            MPCWizMain.FNname = "getdateformat"

            errortext = "start"

            ' The format comes back as a string. SmartStringToInt uses a default of 0, and the
            ' function also returns 0 if the call fails.
            tempstring = ObjMilestones.GetmilestonesDateFormat
            tempint = MPCWizFns.SmartStringToInt(tempstring, 0)
            errortext = "Finish"


            returnvalue = tempint
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "GetDateFormat")
        End Try
        errortext = "finish"
        Return returnvalue
    End Function
    Public Sub SetTheStartAndEndDatesAfterMakingSchedule(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)

        ' The registry value defaults to 0. For custom templates, date ranges are recomputed only
        ' when it is nonzero; for every other WhichMain they always are.
        ResetDates = Getregistrysettinginteger("Resetdates", 0)
        If WhichMain = "customtemplate" Then
            If ResetDates = 0 Then Exit Sub
        End If

        MPCWizFns.RecomputeDateRanges(ObjMilestones)

    End Sub
    Public Sub Checkforbaddates(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim dif As Integer
        Dim a1 As Date
        ' Applies only to non-XML input. If the finish is nine days before the start, dif is -9
        ' and the two dates are swapped.
        If bIsFileXML = False Then
            dif = DateDiff("d", ProjectStartDate, ProjectFinishDate)
            If dif < 0 Then
                a1 = ProjectFinishDate
                ProjectFinishDate = ProjectStartDate
                ProjectStartDate = a1
            End If
        End If
    End Sub
    Public Sub CheckEarlyLateDates(ByVal datein As Date)
        Dim compare As Integer
        MPCWizMain.FNname = "CheckEarlyLateDates"
        Try
            ' A positive DateDiff means datein is earlier than the stored day, so the earliest
            ' bounds widen. A negative result against the latest bounds widens those. For example,
            ' datein three days before earliestday gives 3 and replaces it.
            compare = SmarterC1INT(DateDiff("d", datein, earliestday))
            If compare > 0 Then earliestday = datein
            compare = SmarterC1INT(DateDiff("d", datein, pageearliestday))
            If compare > 0 Then pageearliestday = datein
            compare = SmarterC1INT(DateDiff("d", datein, pagelatestday))
            If compare < 0 Then pagelatestday = datein
            compare = SmarterC1INT(DateDiff("d", datein, latestday))
            If compare < 0 Then latestday = datein
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "CheckEarlyLateDates")
        End Try
    End Sub
	
	
	Public Sub Setleveloflastsymbolonrow(ByVal MilestonesObject As Object, ByVal taskno As Integer, ByVal currentsymbollevel As Integer)
		
        Dim lastsymbol As Integer
		Dim actuallevel As Integer
		' Maps a signed level to a vertical slot: 0 stays 0, positive n becomes 2n-1 and negative
		' -n becomes 2n. For example, 3 gives 5 and -3 gives 6. Values outside -5..5 leave
		' actuallevel at 0.
		Select Case currentsymbollevel
			Case 0
				actuallevel = 0
			Case 1
				actuallevel = 1
			Case 2
				actuallevel = 3
			Case 3
				actuallevel = 5
			Case 4
				actuallevel = 7
			Case 5
				actuallevel = 9
			Case -1
				actuallevel = 2
			Case -2
				actuallevel = 4
			Case -3
				actuallevel = 6
			Case -4
				actuallevel = 8
			Case -5
				actuallevel = 10
		End Select
		
		Try
            ' The symbol count is used as the index of the row's last symbol; any error here is
            ' silently ignored.
            lastsymbol = MilestonesObject.GetNumberOfSymbolsInLine(taskno)
            MilestonesObject.setsymbolproperty(taskno, lastsymbol, "Verticallevel", actuallevel)
		Catch 
		End Try
	End Sub
    Public Function Smartobjecttostringtodouble2(ByVal inval As Object) As Double
        Dim newstring As String
        Dim newdouble As Double

        ' There is no Try block, so a failed CType conversion reaches the caller.
        newstring = CType(inval, String)
        newdouble = Smartstringtodouble(newstring)

        Return newdouble

    End Function
End Module
