Module Modul2
    Dim Zahl As Integer = 7
End Module
