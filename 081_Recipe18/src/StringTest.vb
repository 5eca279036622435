' Counts non-overlapping occurrences of one string in a sample text and prints the count.
Imports System

Public Module StringTest
  Public Sub Main()
    Dim tolleDichtung as String = "The quick brown fox jumps over the lazy dog. " & _
      "The quick brown fox jumps over the lazy dog. " & _
      "The quick brown fox jumps over the lazy dog. "

    Console.WriteLine(GezaehlteTreffer(tolleDichtung,"brown").ToString()&" Übereinstimmung(en).")
    Console.ReadLine()
  End Sub
  
  Private Function GezaehlteTreffer(byVal stringZuDurchsuchen as string, byVal SuchenNach as string) as Integer
    Dim index as Integer
    Dim TrefferCounter as Integer
    Do 
      ' Index starts at zero, so the first search covers the whole text.
      index = stringZuDurchsuchen.IndexOf(SuchenNach, index)
      if index<> -1 Then
        TrefferCounter+=1
        ' Skipping the whole match means overlaps are not counted: "aa" in "aaa" gives 1.
        index+=SuchenNach.Length
      End If
    Loop While index<> -1
    Return TrefferCounter
  End Function
  
End Module
