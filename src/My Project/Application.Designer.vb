Namespace My

    Partial Friend Class MyApplication

        ' The caller opens the form as: renveno.exe /partpreview MFGCODE CATALOG PARTNUMBER
        Protected Overrides Sub OnCreateMainForm()
            Dim form As New frm_Main
            Dim args = Me.CommandLineArgs
            If args.Count > 0 Then form.cmdswitch = args(0)
            If args.Count > 1 Then form.txtMFG.Text = args(1)
            If args.Count > 2 Then form.txtCAT.Text = args(2)
            If args.Count > 3 Then form.txtPN.Text = args(3)
            Me.MainForm = form
        End Sub

    End Class

End Namespace
