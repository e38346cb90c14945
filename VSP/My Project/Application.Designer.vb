Namespace My

    ''' <summary>
    ''' The Windows Forms application that MyType WindowsForms supplies, started with frmMain.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VSP.frmMain
        End Sub

    End Class

End Namespace
