' Stand-in for the Office add-in runtime (Visual Studio Tools for Office): the ribbon types that
' Ribbon1.2.Designer.vb and Ribbon1.2.vb use, and the factory that Globals hands out. Not the real
' runtime: a host (stubs/ProjectHost, or a test) raises Load, Close and the controls' events
' through the Perform* members, as Office would when a user acts on the ribbon.
Imports System.ComponentModel

Namespace Microsoft.Office.Tools

    ''' <summary>What Globals.Factory returns: the maker of ribbon controls.</summary>
    Public Class Factory
        Private ReadOnly RibbonFactoryX As New Ribbon.RibbonFactory

        Public Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return RibbonFactoryX
        End Function
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Ribbon

    Public Enum RibbonControlIdType
        Custom
        Office
    End Enum

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
        Public Property OfficeId As String
    End Class

    Public Class RibbonFactory
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function
        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function
        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
        Public Function CreateRibbonLabel() As RibbonLabel
            Return New RibbonLabel
        End Function
        Public Function CreateRibbonComboBox() As RibbonComboBox
            Return New RibbonComboBox
        End Function
        Public Function CreateRibbonSeparator() As RibbonSeparator
            Return New RibbonSeparator
        End Function
        Public Function CreateRibbonCheckBox() As RibbonCheckBox
            Return New RibbonCheckBox
        End Function
        Public Function CreateRibbonDropDownItem() As RibbonDropDownItem
            Return New RibbonDropDownItem
        End Function
    End Class

    ''' <summary>Base of the ribbon class; Office raises Load when it shows it and Close when it closes.</summary>
    Public Class RibbonBase
        Inherits Component

        Public Event Load(ByVal sender As Object, ByVal e As RibbonUIEventArgs)
        Public Event Close(ByVal sender As Object, ByVal e As EventArgs)

        Public ReadOnly Property Factory As RibbonFactory
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public ReadOnly Property OfficeMenu As New RibbonGroup
        Public Property Name As String
        Public Property RibbonType As String

        Public Sub New(ByVal factory As RibbonFactory)
            Me.Factory = factory
        End Sub

        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(ByVal performLayout As Boolean)
        End Sub

        Public Sub PerformLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub
        Public Sub PerformClose()
            RaiseEvent Close(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Holds the add-in's ribbons (Globals.Ribbons).</summary>
    Public Class RibbonCollectionBase
        Private ReadOnly RibbonList As New List(Of RibbonBase)

        Public Sub Add(ByVal ribbon As RibbonBase)
            RibbonList.Add(ribbon)
        End Sub

        Protected Function GetRibbon(Of T As RibbonBase)() As T
            Return RibbonList.OfType(Of T)().FirstOrDefault()
        End Function
    End Class

    Public Class RibbonControl
        Public Property Name As String
        Public Property Label As String
        Public Property ScreenTip As String
        Public Property SuperTip As String
        Public Property Visible As Boolean = True
    End Class

    Public Class RibbonTab
        Inherits RibbonControl
        Public ReadOnly Property ControlId As New RibbonControlId
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(ByVal performLayout As Boolean)
        End Sub
        Public Sub PerformLayout()
        End Sub
    End Class

    ''' <summary>A group of controls; also the OfficeMenu.</summary>
    Public Class RibbonGroup
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(ByVal performLayout As Boolean)
        End Sub
        Public Sub PerformLayout()
        End Sub
    End Class

    Public Class RibbonLabel
        Inherits RibbonControl
    End Class

    Public Class RibbonSeparator
        Inherits RibbonControl
    End Class

    Public Class RibbonDropDownItem
        Public Property Label As String
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Public Event Click(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
        Public Property Image As Image
        Public Property ShowImage As Boolean

        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

    Public Class RibbonCheckBox
        Inherits RibbonControl
        Public Event Click(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
        Public Property Checked As Boolean

        ''' <summary>A user's click: the box flips, then Click is raised.</summary>
        Public Sub PerformClick()
            Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

    Public Class RibbonComboBox
        Inherits RibbonControl
        Public Event TextChanged(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
        Public ReadOnly Property Items As New List(Of RibbonDropDownItem)
        Public Property Text As String

        ''' <summary>A user's choice or edit: the text changes, then TextChanged is raised.</summary>
        Public Sub PerformTextChanged(ByVal newText As String)
            Text = newText
            RaiseEvent TextChanged(Me, New RibbonControlEventArgs)
        End Sub
    End Class

End Namespace
