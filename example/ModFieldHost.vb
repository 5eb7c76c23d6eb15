' Does the tester program's part, and no more: creates the ModField test and its page, joins
' them, shows the page, and runs the test for the head picked, as the program's sequence does.
Option Explicit On

Imports System.Windows.Forms
Imports ModField
Imports Quasi97

Module ModFieldHost
    Sub Main()
        Dim test As New clsModField With {.Key = "ModField1", .TestIDandSetup = "ModField"}
        Dim page As New ucModField
        page.RunTimeInit(test)

        Dim frm As New Form With {.Text = page.LongLabel, .AutoSize = True}
        Dim cboHead As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        For headnum As Short = 0 To qst.QuasiParameters.NumHeads - 1
            cboHead.Items.Add(headnum)
        Next
        cboHead.SelectedIndex = 0
        Dim btnRunTest As New Button With {.Text = "Run Test"}
        AddHandler btnRunTest.Click, Sub()
                                         qst.QuasiParameters.CurrentHead = CShort(cboHead.SelectedIndex)
                                         test.RunTest()
                                     End Sub
        ' The program calls the page's Activate when it brings the page to the front.
        AddHandler frm.Activated, Sub() If page.Activate IsNot Nothing Then page.Activate.Invoke()
        Dim pnl As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True}
        pnl.Controls.AddRange(New Control() {page, cboHead, btnRunTest})
        frm.Controls.Add(pnl)
        ' Closing the form disposes the page, which stores the settings.
        Application.Run(frm)
    End Sub
End Module
