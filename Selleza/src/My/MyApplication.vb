Namespace My

    Partial Friend Class MyApplication
        
        ''' <summary>
        ''' Raised in the running instance when the program is started again under single-instance
        ''' mode; it only shows a warning box.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, _
        ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) _
        Handles Me.StartupNextInstance

            MessageBox.Show("既に起動しています", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Sub

    End Class

End Namespace
