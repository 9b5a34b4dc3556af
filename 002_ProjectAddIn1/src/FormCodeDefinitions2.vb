' A Windows Forms dialog declares fifteen ComboBox fields and fifteen TextBox fields, numbered 1
' to 15, plus two labels and a private row counter. The constructor builds the controls through
' InitializeComponent. Dispose releases the designer's component container before the base form
' disposes itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses. Each field stays
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents CBcodedsymbology15 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology14 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology13 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology12 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology11 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology10 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology9 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology8 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology7 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology6 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology5 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology4 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology3 As System.Windows.Forms.ComboBox
    Friend WithEvents CBcodedsymbology2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBcodedsymbology1 As System.Windows.Forms.ComboBox
    Friend WithEvents TBcodedcode15 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode14 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode13 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode12 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode11 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode10 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode9 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode8 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode7 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode6 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode5 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode4 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode3 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode2 As System.Windows.Forms.TextBox
    Friend WithEvents TBcodedcode1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Nothing in this class assigns it, so it reads 0 until other code in the partial class sets
    ''' it.
    ''' </summary>
    Private Toolbox_Row As Integer

    ''' <summary>
    ''' InitializeComponent must run first, because any access to a control field before it hits a
    ''' Nothing reference.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when the call comes from the finalizer, and managed objects such
            ' as the container are then skipped. components may be Nothing if no designer
            ' component needed the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes the base form release its window and controls even when
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
