' Reads the CustomPath value from the application's appSettings configuration, prints it to the
' console, then waits for Enter before exiting.
Option Explicit On
Option Strict On

Imports System
Imports System.Configuration

Public Module ConfigTest
    <STAThread()> _
    Public Sub Main()
        Dim settingValue As String
        ' Fetch the value.
        settingValue = ConfigurationSettings.AppSettings("CustomPath")

        ' Output the result.
        Console.WriteLine(settingValue)
        ' Blocks until a line is entered so the output stays visible.
        Console.ReadLine()
    End Sub
End Module
