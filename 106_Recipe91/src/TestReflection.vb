' Prints the running assembly's name, version, culture and code base as reflection reports them,
' then the path, version, company, product and culture Windows Forms reports for this process, and
' waits for Enter.
Option Strict
Imports System.Reflection

Public Module TestReflection

  '**************************************************************
  ' Purpose: to test the Assembly and AssemblyName classes
  Public Sub Main()

    'This displays information about this EXE
    Dim thisAssembly As Assembly = Assembly.GetExecutingAssembly()
    ' GetName reads identity from the assembly manifest, so Version and CultureInfo reflect its
    ' assembly attributes.
    Dim an As AssemblyName = thisAssembly.GetName()
    Console.WriteLine("Anwendung: " & an.Name)
    Console.WriteLine("Version: " & an.Version.ToString())
    Console.WriteLine("Kultur: " & an.CultureInfo.DisplayName)
    Console.WriteLine("Code-Basis: " & an.CodeBase)
    Console.WriteLine("Kultur-Code: " & an.CultureInfo.ToString())

    'And this displays information about this session
    Console.WriteLine("Assembly-Datei: " & _
                      Windows.Forms.Application.ExecutablePath)
    Console.WriteLine("Version: " & _
                      Windows.Forms.Application.ProductVersion)
    Console.WriteLine("Unternehmen: " & _
                      Windows.Forms.Application.CompanyName)
    Console.WriteLine("Produkt: " & _
                      Windows.Forms.Application.ProductName)
    ' CurrentCulture is the thread's culture, not the assembly's, so it can differ from the Kultur
    ' lines above.
    Console.WriteLine("Kultur-Code: " & _
                      Windows.Forms.Application.CurrentCulture.ToString())
    Console.WriteLine("Kultur: " & _
                      Windows.Forms.Application.CurrentCulture.DisplayName)

    ' Keeps the console window open until Enter is pressed.
    Console.ReadLine()  'pause

  End Sub

End Module
