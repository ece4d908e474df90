''' <summary>
''' Builds random keys of a requested length from 36 uppercase letters and digits, drawing on one
''' Random shared by all instances; a size of zero or less gives an empty string.
''' </summary>
Module modIdGeneration


    Public Class KeyGenerator
        Private Const legalCharacters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ1234567890"
        Private Shared random As New Random()

        Public Function GenerateKey(ByVal size As Integer) As String
            Dim builder As New System.Text.StringBuilder()
            Dim currChar As Char

            For i As Integer = 0 To size - 1
                currChar = legalCharacters(random.[Next](0, legalCharacters.Length))
                builder.Append(currChar)
            Next
            Return builder.ToString()
        End Function

    End Class
End Module
