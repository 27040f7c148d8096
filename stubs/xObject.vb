' Stand-in for the 20-20 design program's project object that a running report talks to
' (xObject, found by CreateObject): clsTTProject keeps what the report told it, for the whole
' program, and writes each change to the console.
Imports System.Runtime.InteropServices

Namespace Global.xObject

    <ProgId("xObject.Application")>
    Public Class Application
        Public ReadOnly Property clsTTProject As clsTTProject
            Get
                Return clsTTProject.Project
            End Get
        End Property
    End Class

    Public Class clsTTProject
        Public Shared ReadOnly Project As New clsTTProject
        Private bReset As Boolean, bAlive As Boolean = True, bUnlock As Boolean

        Public Property ResetReportTimer As Boolean
            Get
                Return bReset
            End Get
            Set(ByVal bValue As Boolean)
                bReset = bValue
                Console.WriteLine("20-20: ResetReportTimer = " & bValue)
            End Set
        End Property

        Public Property ReportIsAlive As Boolean
            Get
                Return bAlive
            End Get
            Set(ByVal bValue As Boolean)
                bAlive = bValue
                Console.WriteLine("20-20: ReportIsAlive = " & bValue)
            End Set
        End Property

        Public Property Unlock2020 As Boolean
            Get
                Return bUnlock
            End Get
            Set(ByVal bValue As Boolean)
                bUnlock = bValue
                Console.WriteLine("20-20: Unlock2020 = " & bValue)
            End Set
        End Property
    End Class

End Namespace
