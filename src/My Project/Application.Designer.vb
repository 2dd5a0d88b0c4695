Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ENE_MINI_ROUTE_Setter2.Form1
        End Sub

    End Class

End Namespace
