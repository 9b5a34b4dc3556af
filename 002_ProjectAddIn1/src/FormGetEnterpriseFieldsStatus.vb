' Lets the user view and change the type of each enterprise field, then saves the field list and
' records that it is loaded. The two combo boxes read and write the shared enterprisefieldtype
' array, shifting the name box's position by one. When the wizard finishes, HANDLEOK joins the
' shared name, constant and type arrays into strings and saves them as registry settings. It then
' sorts the fields into per-type arrays with Buildenterprisefieldtypelists and asks the main
' window to refresh its flag list. Cancel goes to cleanupandend.
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.MSProjectExe
Imports System
Imports Microsoft.Win32
Public Class FormGetEnterpriseFieldsStatus

    ''' <summary>
    ''' The type shown is read at the selected index plus one, so the first name in the list maps to
    ''' enterprisefieldtype(1).
    ''' </summary>
    Private Sub FieldName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFieldName.SelectedIndexChanged

        cbFieldType.Text = enterprisefieldtype(cbFieldName.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Writes the edited type back to that same shifted slot, so the value chosen here is what
    ''' HANDLEOK later saves and sorts by.
    ''' </summary>
    Private Sub FieldType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFieldType.SelectedIndexChanged

        enterprisefieldtype(cbFieldName.SelectedIndex + 1) = cbFieldType.Text

    End Sub

    ''' <summary>
    ''' Sorts the shared field arrays into six per-type arrays of constants and names, each with its
    ''' own counter that is reset here first, so repeated calls rebuild the lists rather than extend
    ''' them.
    ''' </summary>
    Public Sub Buildenterprisefieldtypelists()
        Dim xfields As Integer
        Dim xType As String
        fnname = "buildenterprisefieldtypelists"
        Logthis("1", "buildenterprisefieldtypelists")
        nEnterpriseCostFields = 0
        nEnterpriseTextFields = 0
        nEnterpriseDateFields = 0
        nEnterpriseFlagFields = 0
        nEnterpriseNumberFields = 0
        nEnterpriseDurationFields = 0
        If enterprisefieldcount > 0 Then
            ' The loop runs from 0 through enterprisefieldcount inclusive.
            For xfields = 0 To enterprisefieldcount
                ' Lower-casing lets "Cost" and "cost" match alike; a type that matches no case is
                ' left out of every list.
                xType = LCase(enterprisefieldtype(xfields))

                Select Case xType
                    Case "cost"
                        ' The counter is raised before the store, so each per-type array fills
                        ' from slot 1. If the types are "cost", "text" and "cost", the two cost
                        ' fields land in cost slots 1 and 2, and nEnterpriseTextFields ends at 1.
                        nEnterpriseCostFields = nEnterpriseCostFields + 1
                        EnterpriseCostFieldConstants(nEnterpriseCostFields) = enterprisecontants(xfields)
                        EnterpriseCostFieldNames(nEnterpriseCostFields) = enterprisefields(xfields)
                    Case "text"
                        nEnterpriseTextFields = nEnterpriseTextFields + 1
                        EnterpriseTextFieldConstants(nEnterpriseTextFields) = enterprisecontants(xfields)
                        EnterpriseTextFieldNames(nEnterpriseTextFields) = enterprisefields(xfields)
                    Case "date"
                        nEnterpriseDateFields = nEnterpriseDateFields + 1
                        EnterpriseDateFieldConstants(nEnterpriseDateFields) = enterprisecontants(xfields)
                        EnterpriseDateFieldNames(nEnterpriseDateFields) = enterprisefields(xfields)
                    Case "flag"
                        nEnterpriseFlagFields = nEnterpriseFlagFields + 1
                        EnterpriseFlagFieldConstants(nEnterpriseFlagFields) = enterprisecontants(xfields)
                        EnterpriseFlagFieldNames(nEnterpriseFlagFields) = enterprisefields(xfields)
                    Case "number"
                        nEnterpriseNumberFields = nEnterpriseNumberFields + 1
                        EnterpriseNumberFieldConstants(nEnterpriseNumberFields) = enterprisecontants(xfields)
                        EnterpriseNumberFieldNames(nEnterpriseNumberFields) = enterprisefields(xfields)
                    Case "duration"
                        nEnterpriseDurationFields = nEnterpriseDurationFields + 1
                        EnterpriseDurationFieldConstants(nEnterpriseDurationFields) = enterprisecontants(xfields)
                        EnterpriseDurationFieldNames(nEnterpriseDurationFields) = enterprisefields(xfields)

                End Select
            Next xfields
        End If
    End Sub
    Private Sub HANDLEOK()
        Dim xField As Integer
        Dim enterpriseFieldList As String = ""
        Dim enterprisettype As String = ""
        Dim enterprisefieldconstants As String = ""
        Dim xread As String

        fnname = "frmGetEnterPriseFieldsStatus_OK"
        Try

            nEnterpriseCostFields = 0
            nEnterpriseDateFields = 0
            nEnterpriseDurationFields = 0
            nEnterpriseFlagFields = 0
            nEnterpriseNumberFields = 0
            nEnterpriseTextFields = 0
            If enterprisefieldcount > 0 Then
                For xField = 0 To enterprisefieldcount
                    ' Names and constants are joined with commas, but types are joined with no
                    ' separator.
                    enterpriseFieldList = enterpriseFieldList & enterprisefields(xField) & ","
                    enterprisefieldconstants = enterprisefieldconstants & enterprisecontants(xField) & ","
                    enterprisettype = enterprisettype & enterprisefieldtype(xField)
                Next xField
                ' After the loop, the entry at enterprisefieldcount is added once more without a
                ' trailing comma. With a count of 2 and names a, b, c, the list saved is
                ' "a,b,c,c".
                enterpriseFieldList = enterpriseFieldList & enterprisefields(enterprisefieldcount)
                enterprisefieldconstants = enterprisefieldconstants & enterprisecontants(enterprisefieldcount)
                enterprisettype = enterprisettype & enterprisefieldtype(enterprisefieldcount)
            Else
                If enterprisefieldcount = 1 Then
                    enterpriseFieldList = enterprisefields(1)
                End If

            End If
            ' Saves five settings: the names, the types, the constants, the count, and a loaded
            ' marker of "1".
            xread = "EnterpriseFieldList"
            Saveregistrysetting(xread, enterpriseFieldList)
            xread = "enterprisefieldtypes"
            Saveregistrysetting(xread, enterprisettype)
            xread = "EnterpriseFieldConstants"
            Saveregistrysetting(xread, enterprisefieldconstants)
            xread = "EnterpriseFieldsCount"
            Saveregistrysetting(xread, CStr(enterprisefieldcount))
            xread = "iEnterprisefieldsloaded"
            Saveregistrysetting(xread, "1")
            ' The per-type arrays are rebuilt from the shared arrays before the main window's flag
            ' list is refreshed.
            Buildenterprisefieldtypelists()
            FormMainWindowx.Addenterprisefieldstoflaglist()
            ' The form is hidden only if every step succeeds; on an exception it stays open and
            ' the error is logged under "E1".
            Me.Hide()
        Catch ex As Exception
            Logerrormessage("E1", "frmGetEnterPriseFieldsStatus_OK")
        End Try
    End Sub
    Private Sub BTNCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub WIZCANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        ' Cancelling the wizard hands off to cleanupandend instead of saving anything.
        Call cleanupandend()
    End Sub

    Private Sub WIZFINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
        HANDLEOK()
    End Sub

    Private Sub FormGetEnterpriseFieldsStatus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ' The form is repositioned each time it gains focus.
        MoveTheForm(Me)
    End Sub

    Private Sub FormGetEnterpriseFieldsStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
