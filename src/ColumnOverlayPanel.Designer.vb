Partial Class ColumnOverlayPanel
    Inherits System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Name = StringResources.GetString(1083330998)
    End Sub

End Class
