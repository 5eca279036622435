''' <summary>
''' Counts the letters and digits in a string by stepping through its characters with an enumerator,
''' then prints the count for a sample input.
''' </summary>
Module Module1

    Sub Main()
        Console.WriteLine(CountAlphanumericCharacters("Test !@$").ToString)
        Console.ReadLine()
    End Sub


    Private Function CountAlphanumericCharacters(ByVal stringToCount As String) As Integer

        Dim returnValue As Integer = 0

        ' Passing Nothing throws here, because the method is called on a null reference.
        Dim characterEnumerator As CharEnumerator = stringToCount.GetEnumerator

        Dim workCharacter As Char

        While characterEnumerator.MoveNext

            workCharacter = characterEnumerator.Current

            ' Spaces and symbols fail this test, so "Test !@$" yields 4.
            If Char.IsLetterOrDigit(workCharacter) Then
                returnValue = returnValue + 1
            End If

        End While

        Return returnValue

    End Function
End Module
