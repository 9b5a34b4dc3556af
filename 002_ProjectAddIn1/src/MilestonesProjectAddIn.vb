''' <summary>
''' The add-in class that Project loads. Project sets Application to itself, then calls Startup.
''' </summary>
Public Class MilestonesProjectAddIn
    Public Application As Microsoft.Office.Interop.MSProject.Application

    Public Sub Startup()
        Globals.MilestonesProjectAddIn = Me
        MicrosoftProjectObject = Application
    End Sub
End Class

''' <summary>
''' The add-in's shared objects: the loaded add-in and the maker of the ribbon's controls.
''' </summary>
Public NotInheritable Class Globals
    Public Shared MilestonesProjectAddIn As MilestonesProjectAddIn
    Public Shared Factory As New Microsoft.Office.Tools.Factory
End Class

Partial Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase
End Class
