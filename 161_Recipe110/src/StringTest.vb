''' <summary>
''' Pads two parallel arrays of fruit names and colours to equal widths, then prints each pair on
''' one tab-separated line and waits for Enter. Main owns the data, and ZeichenfolgenAuffuellen
''' rewrites the arrays in place before printing.
''' </summary>
Public Module StringTest

    Public Sub Main()
        Dim strFrucht(4) As String
        Dim strFarbe(4) As String
        Dim i As Integer

        strFrucht(0) = "Apfel"
        strFrucht(1) = "Mango"
        strFrucht(2) = "Banane"
        strFrucht(3) = "Himbeere"
        strFrucht(4) = "Mandarine"

        strFarbe(0) = "rot"
        strFarbe(1) = "gelb"
        strFarbe(2) = "gelb"
        strFarbe(3) = "rot"
        strFarbe(4) = "orange"

        ' Left padding right-aligns the fruit names. For example, "Apfel" (5 chars) gets four
        ' leading spaces to match "Mandarine" (9).
        ZeichenfolgenAuffuellen(strFrucht, True)
        ZeichenfolgenAuffuellen(strFarbe, False)
        ' Both arrays must have the same length, because index i pairs each fruit with its colour.
        For i = 0 To strFrucht.Length - 1
            Console.WriteLine(strFrucht(i) + vbTab + strFarbe(i))
        Next
        Console.ReadLine()

    End Sub

    ''' <summary>
    ''' Arrays are reference types, so even passed ByVal, the element assignments below change the
    ''' caller's array.
    ''' </summary>
    Private Sub ZeichenfolgenAuffuellen(ByVal stringsAufzufuellen _
        As String(), ByVal AuffuellenLinks As Boolean)
        Dim maxLaenge As Integer = 0
        Dim zeichenfolge As String
        Dim i As Integer

        ' Länge des längsten Strings ermitteln
        For Each zeichenfolge In stringsAufzufuellen
            ' A Nothing element would throw here. An empty array leaves maxLaenge at 0 and changes
            ' nothing.
            If zeichenfolge.Length > maxLaenge Then
                maxLaenge = zeichenfolge.Length
            End If
        Next

        ' Alle Strings aufbereiten
        For i = 0 To stringsAufzufuellen.Length - 1
            If AuffuellenLinks Then
                stringsAufzufuellen(i) = stringsAufzufuellen(i). _
                    PadLeft(maxLaenge)
            Else
                stringsAufzufuellen(i) = stringsAufzufuellen(i). _
                    PadRight(maxLaenge)
            End If
        Next
    End Sub

End Module
