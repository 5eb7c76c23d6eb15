' Stand-in for the Quasi97 tester program, which loads ModField and can't be had here.
' It holds only what the applet calls: the page interface, the test base class, and the
' program object qst with the tester's state that the test reads and sets.
Option Explicit On

Public Interface iQSTUserControl
    Property OwnerTestKey As String
    Property Activate As System.Windows.Forms.MethodInvoker
    Function GetChart(ByVal SizeXmm As Integer, ByVal SizeYmm As Integer) As System.Drawing.Image
    ReadOnly Property LongLabel As String
    ReadOnly Property MenuPTR As System.Windows.Forms.UserControl
    ReadOnly Property ShortLabel As String
    Sub PickResult(ByVal rsidx As Short)
    Sub RunTimeInit(ByRef lOwnerTest As clsQSTTestNET)
End Interface

Public Class clsQSTTestNET
    Public Key As String = ""
    Public TestIDandSetup As String = ""

    ' The program calls this when the test runs in its sequence for the current head.
    Public Overridable Sub RunTest()
    End Sub
End Class

Public Class clsQuasiParameters
    Public CurrentHead As Short = 0
    Public NumHeads As Short = 4
    ' The field gain that the tester applies.
    Public FieldGain As Single = 2.0!
End Class

Public Class clsQuasi
    Public QuasiParameters As New clsQuasiParameters
End Class

Public Module modQuasi
    Public qst As New clsQuasi

    Public Sub ExceptionHandler(ByVal where As String, ByVal ex As Exception, ByVal modID As String)
        Console.Error.WriteLine(modID & "." & where & ": " & ex.ToString())
    End Sub
End Module
