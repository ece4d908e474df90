' Two routines seed an OpenFileDialog from a text box's path or a fallback file, show it, and copy
' the chosen path back into the text box. BrowseMeAFileConfirmed returns True only when the user
' confirms a file, while BrowseMeAFile returns True whenever the dialog ran without an exception,
' even on cancel. Both catch every exception, print its message to the debug output and return
' False.
#Region "Imports"

Imports Microsoft.VisualBasic.FileIO
Imports System
Imports System.IO
Imports System.Windows.Forms

Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.FileIO.FileSystem

#End Region

Module modBrowseFile

    ''' <summary>
    ''' A non-empty text box decides the start location; otherwise sDefaultFilename is used when
    ''' that file exists; otherwise the dialog opens at c:\ with no file name.
    ''' </summary>
    Public Function BrowseMeAFileConfirmed(ByVal MyOpenFileDialog As OpenFileDialog, ByRef MyTextBox As TextBox, Optional ByVal sDefault As String = "*.exe", Optional ByVal sDefaultFilename As String = "") As Boolean
        Dim iResult As MsgBoxResult
        BrowseMeAFileConfirmed = False

        Try
            'set initial directory for the file finder
            If MyTextBox.Text = "" Then
                If sDefaultFilename = "" Then
                    MyOpenFileDialog.InitialDirectory = "c:\"
                    MyOpenFileDialog.FileName = ""
                Else
                    ' A malformed path, such as one with illegal characters, makes the FileInfo
                    ' constructor throw, which the Catch turns into a False result.
                    Dim myfile As New FileInfo(sDefaultFilename)
                    If myfile.Exists = True Then
                        MyOpenFileDialog.InitialDirectory = myfile.DirectoryName
                        MyOpenFileDialog.FileName = myfile.Name
                    Else
                        MyOpenFileDialog.InitialDirectory = "c:\"
                        MyOpenFileDialog.FileName = ""
                    End If
                    myfile = Nothing
                End If
            Else
                Dim myfile As New FileInfo(MyTextBox.Text)
                If myfile.Exists = True Then
                    MyOpenFileDialog.InitialDirectory = myfile.DirectoryName
                    MyOpenFileDialog.FileName = myfile.Name
                Else
                    ' A typed path that does not exist clears the file name but leaves
                    ' InitialDirectory as the dialog last had it.
                    MyOpenFileDialog.FileName = ""
                End If
                myfile = Nothing
            End If


            ' With sDefault "*.exe" the filter is "My File (*.exe)|*.exe|All files (*.*)|*.*", two
            ' entries; FilterIndex counts from 1, so the first is preselected.
            MyOpenFileDialog.Filter = "My File (" & sDefault & ")|" & sDefault & "|All files (*.*)|*.*"
            MyOpenFileDialog.FilterIndex = 1
            MyOpenFileDialog.RestoreDirectory = True
            ' The DialogResult is kept as a MsgBoxResult; OK becomes MsgBoxResult.Ok since both
            ' enums give it the value 1.
            iResult = MyOpenFileDialog.ShowDialog()

            'assuming iResult = OK result from OpenFileDialog
            If iResult = MsgBoxResult.Ok Then
                MyTextBox.Text = MyOpenFileDialog.FileName

                BrowseMeAFileConfirmed = True
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' MyTextBox is passed ByVal, but as a reference its Text change is still seen by the caller.
    ''' </summary>
    Public Function BrowseMeAFile(ByRef MyOpenFileDialog As OpenFileDialog, ByVal MyTextBox As TextBox, Optional ByVal sDefault As String = "*.exe", Optional ByVal sDefaultFilename As String = "") As Boolean
        '09/11/2012, added a new parameter which is string default filename
        'on load, if mytext is empty, try to get it from the param
        'if file is still empty, try C:\

        Try
            'set initial directory for the file finder
            If MyTextBox.Text = "" Then
                If sDefaultFilename = "" Then
                    MyOpenFileDialog.InitialDirectory = "c:\"
                    MyOpenFileDialog.FileName = ""
                Else
                    Dim myfile As New FileInfo(sDefaultFilename)
                    If myfile.Exists = True Then
                        MyOpenFileDialog.InitialDirectory = myfile.DirectoryName
                        MyOpenFileDialog.FileName = myfile.Name
                    Else
                        MyOpenFileDialog.InitialDirectory = "c:\"
                        MyOpenFileDialog.FileName = ""
                    End If
                    myfile = Nothing
                End If
            Else
                Dim myfile As New FileInfo(MyTextBox.Text)
                ' When the typed path does not exist, both FileName and InitialDirectory keep what
                ' the dialog held from any earlier use.
                If myfile.Exists = True Then
                    MyOpenFileDialog.InitialDirectory = myfile.DirectoryName
                    MyOpenFileDialog.FileName = myfile.Name
                End If
                myfile = Nothing
            End If


            MyOpenFileDialog.Filter = "My File (" & sDefault & ")|" & sDefault & "|All files (*.*)|*.*"
            MyOpenFileDialog.FilterIndex = 1
            MyOpenFileDialog.RestoreDirectory = True


            If MyOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                MyTextBox.Text = MyOpenFileDialog.FileName
            End If

            BrowseMeAFile = True
        Catch ex As Exception
            Debug.Print(ex.Message)
            BrowseMeAFile = False
        End Try

    End Function

End Module
