''' <summary>
''' A modal test dialog: LoadTheForm shows it and blocks until it closes, and the two browse buttons
''' each let the user pick an executable into a text box through BrowseMeAFile.
''' </summary>
Public Class frmTest
    Dim Ok As Boolean = False

    Public Function LoadTheForm(ByVal ID As Long) As Boolean
        Try
            Me.ShowDialog()

            ' Reached once the dialog closes, whichever way it closed; only an exception while
            ' showing it gives False.
            LoadTheForm = True
        Catch ex As Exception
            MsgBox(ex.Message)
            LoadTheForm = False
        End Try

    End Function


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End Sub

 

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Ok = True
        Me.Close()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        BrowseMeAFile(Me.OpenFileDialog1, TextBox1, "*.exe")

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        BrowseMeAFile(Me.OpenFileDialog1, Me.txtTask, "*.exe")

    End Sub
End Class
