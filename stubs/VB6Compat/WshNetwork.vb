' Stand-in for the Windows Script Host COM object "WScript.Network" (not on Linux): only
' SetDefaultPrinter, which makes the given printer the default one that new
' System.Drawing.Printing.PrinterSettings start on. Mono keeps that default in
' PrintingServicesUnix.default_printer, so it is set there (Nothing means no default).
Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    <ProgId("WScript.Network")>
    Public Class WshNetwork

        Public Sub SetDefaultPrinter(ByVal Name As String)
            Dim services As Type = GetType(System.Drawing.Printing.PrinterSettings).Assembly.GetType("System.Drawing.Printing.PrintingServicesUnix", True)
            services.GetField("default_printer", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, If(Name, ""))
        End Sub

    End Class

End Namespace
