' Stand-in for the Windows Mobile soft keyboard (Microsoft.WindowsCE.Forms.InputPanel). A desktop
' has no soft keyboard, so this only keeps the state the forms set.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Public Property Enabled As Boolean
    End Class
End Namespace
