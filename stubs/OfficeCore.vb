' Stand-in for Microsoft.Office.Core (Office shared library): only MsoTriState, which the PowerPoint
' calls in MPCPowerPoint.vb pass (Core.MsoTriState.msoTrue / msoFalse).
Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
    End Enum
End Namespace
