' Starts Startserver.cmd from the current working directory without waiting for it.
Option Strict On
Option Explicit On

Imports System.Diagnostics

Module Module1
    Sub Main()
        Process.Start(Environment.CurrentDirectory & "\Startserver.cmd")
    End Sub
End Module
