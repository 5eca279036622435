' Loads the logging assembly named in the app settings at run time, creates the configured class
' by reflection, and writes one test message through it as an ILogger.
Imports System.Reflection
Imports System.Configuration
Imports LogInterfaces

Public Module DynamicLoadTest
    Public Logger As ILogger

    Public Sub Main()
        Dim LogAssemblyFilename As String = _
                ConfigurationSettings.AppSettings("LogAssemblyFilename")
        Console.WriteLine("Lade Protokollierer: " & LogAssemblyFilename)

        Dim LogAssembly As [Assembly] = [Assembly].LoadFrom(LogAssemblyFilename)

        Dim LogClassName As String = ConfigurationSettings.AppSettings("LogClassName")
        Console.WriteLine("Erstelle Typ: " & LogClassName)

        ' CreateInstance returns Nothing when no type has this name, and CType throws if the
        ' created object does not implement ILogger.
        Logger = CType(LogAssembly.CreateInstance(LogClassName), ILogger)
        Logger.Log("*** Dies ist ein Test. ***")

        ' Waits for Enter so the console output stays visible.
        Console.ReadLine()
    End Sub
End Module
