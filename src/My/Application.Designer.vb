Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DeviceApplication1.frmMain
        End Sub

        ' Under Mono a closed message box stays owned by the dialog that showed it; finalized after
        ' the dialog's fonts at exit, it would lay out the dialog's text box with a freed font.
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            My.Forms.frmAddDB = Nothing
            My.Forms.frmRename = Nothing
            My.Forms.frmEdit = Nothing
        End Sub

    End Class

End Namespace
