Imports System.Security.Cryptography

Public Module RandomGenerator
   Public Sub Main()
      Dim eingabe As String
      ' The array's upper bound is 0, so it holds one byte, and each GetBytes call fills it with a
      ' value from 0 to 255.
      Dim number(0) As Byte
      Dim gen As New RNGCryptoServiceProvider()
      Do
         gen.GetBytes(number)
         Console.WriteLine(number(0).ToString())
         ' Dividing by 256 keeps the product below 10, so byte 255 gives Int(9.96) + 1 = 10.
         Console.WriteLine(Int(number(0) / 256 * 10) + 1)
         Console.WriteLine("Geben Sie 'ende' ein, um abzubrechen oder Return, um fortzufahren.")
         ' Any line other than ende, including an empty one, makes the loop draw another byte.
         eingabe = Console.ReadLine()
      Loop While eingabe <> "ende"

   End Sub

End Module
