Module Modul1
    Dim MyVariable As Integer = 5
End Module
