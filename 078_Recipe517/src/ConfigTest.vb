Imports System.Configuration
Imports System.Collections.Specialized

Public Module ConfigTest
    Sub Main()
        '<configuration>
        '    <configSections>
        '        <sectionGroup name="mySectionGroup">
        '            <section name ="mySection" type = "System.Configuration.NameValueFileSectionHandler,System, Version = 1.0.1.0,Culture = neutral, PublicKeyToken = b77a5c561934e089" />
        '        </sectionGroup>
        '    </configSections>
        '    <mySectionGroup>
        '        <mySection file = "nvc.txt" />
        '    </mySectionGroup>
        '</configuration>

        Dim nvc As NameValueCollection
        ' The path joins the sectionGroup and section names declared above; if they differ,
        ' nvc is Nothing and the next line throws.
        nvc = CType(ConfigurationSettings.GetConfig("mySectionGroup/mySection"), NameValueCollection)
        ' A missing key yields Nothing, which prints an empty line.
        Console.WriteLine(nvc("key1"))
        Console.ReadLine()


    End Sub

End Module
