Option Explicit On

Imports System.Windows.Forms
Imports Quasi97
Imports Xunit

' Each test joins a real clsModField to a ucModField on a shown Form, as the tester program does.
Public Class ucModFieldTests : Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh form.
    ''' </summary>
    Private ReadOnly frm As New Form
    Private Test As clsModField
    Private Page As ucModField

    ''' <summary>
    ''' qst is shared module state, so head and gain are reset before Open. The constructor then
    ''' captures a base gain of 2.
    ''' </summary>
    Public Sub New()
        qst.QuasiParameters.CurrentHead = 0
        qst.QuasiParameters.FieldGain = 2.0!
    End Sub

    ' Settings outlive the run, so each test uses a Key of its own unless it passes one.
    Private Sub Open(Optional ByVal key As String = Nothing)
        ' The "N" format gives a GUID without dashes, so each test gets its own settings key.
        Test = New clsModField With {.Key = If(key, "Test" & Guid.NewGuid().ToString("N")), .TestIDandSetup = "ModField"}
        Page = New ucModField
        Page.RunTimeInit(Test)
        frm.Controls.Add(Page)
        frm.Show()
    End Sub

    Private Function Ctl(ByVal name As String) As Control
        ' Looks up a direct child of the page by its control Name.
        Return Page.Controls(name)
    End Function

    Private Sub EditFactor(ByVal row As Integer, ByVal text As String)
        Dim grd As DataGridView = Ctl("grdHeadList")
        ' The edit goes through the grid's editing control, so the grid commits the cell as a user
        ' edit would.
        grd.CurrentCell = grd.Rows(row).Cells("GainFCTRDataGridViewTextBoxColumn")
        grd.BeginEdit(True)
        grd.EditingControl.Text = text
        grd.EndEdit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the form also disposes the page it holds.
        frm.Dispose()
        ' Closing the page stored this test's settings; leave none behind.
        If Test IsNot Nothing Then DeleteSetting("ModField", Test.Key)
    End Sub

    <Fact>
    Public Sub PageOpensWithOneRowPerHeadAndTheDefaults()
        Open()
        ' Four rows match NumHeads of 4. The default label shows the gain of 2 with no decimals.
        Assert.Equal(4, CType(Ctl("grdHeadList"), DataGridView).Rows.Count)
        Assert.Equal("2", Ctl("lblDefaultFieldGain").Text)
        Assert.False(CType(Ctl("chkFieldSetEnable"), CheckBox).Checked)
    End Sub

    <Fact>
    Public Sub CheckingTheBoxAppliesTheCurrentHeadsFactorAndUncheckingGivesTheBaseBack()
        Open()
        qst.QuasiParameters.CurrentHead = 2
        Test.HeadList(2).GainFCTR = 1.25!
        CType(Ctl("chkFieldSetEnable"), CheckBox).Checked = True
        ' 2.0 × 1.25 = 2.5, and the current-gain label shows it with two decimals.
        Assert.Equal(2.5!, qst.QuasiParameters.FieldGain)
        Assert.Equal("2", Ctl("lblHeadNum").Text)
        Assert.Equal("2.50", Ctl("lblCurrentFieldGain").Text)

        CType(Ctl("chkFieldSetEnable"), CheckBox).Checked = False
        Assert.Equal(2.0!, qst.QuasiParameters.FieldGain)
        Assert.Equal("2.00", Ctl("lblCurrentFieldGain").Text)
    End Sub

    <Fact>
    Public Sub EditingTheCurrentHeadsFactorReappliesTheGainAndAnotherHeadsOnlyKeepsIt()
        Open()
        qst.QuasiParameters.CurrentHead = 1
        CType(Ctl("chkFieldSetEnable"), CheckBox).Checked = True
        Dim applied As Integer = 0
        AddHandler Test.NewHead, Sub(headnum, newGain) applied += 1

        ' Head 0 is not the current head (1), so its factor is stored but the gain is not
        ' reapplied.
        EditFactor(0, "1.5")
        Assert.Equal(1.5!, Test.HeadList(0).GainFCTR)
        Assert.Equal(0, applied)

        ' Head 1 is current, so the gain is reapplied: 2 × 3 = 6.
        EditFactor(1, "3")
        Assert.Equal(1, applied)
        Assert.Equal(6.0!, qst.QuasiParameters.FieldGain)
        Assert.Equal("6.00", Ctl("lblCurrentFieldGain").Text)
    End Sub

    <Fact>
    Public Sub RunTestForANewHeadShowsThatHeadAndItsGain()
        Open()
        CType(Ctl("chkFieldSetEnable"), CheckBox).Checked = True
        Test.HeadList(3).GainFCTR = 0.5!
        qst.QuasiParameters.CurrentHead = 3
        Test.RunTest()
        ' 2 × 0.5 = 1.
        Assert.Equal(1.0!, qst.QuasiParameters.FieldGain)
        Assert.Equal("3", Ctl("lblHeadNum").Text)
        Assert.Equal("1.00", Ctl("lblCurrentFieldGain").Text)
    End Sub

    <Fact>
    Public Sub ActivateShowsTheDefaultFieldGainAnew()
        Open()
        ' BaseFieldGain is changed behind the page's back, so only Activate can bring the label up
        ' to date.
        Test.BaseFieldGain = 3.0!
        Page.Activate.Invoke()
        Assert.Equal("3", Ctl("lblDefaultFieldGain").Text)
    End Sub

    <Fact>
    Public Sub ClosingThePageStoresTheSettingsAndANewTestWithTheSameKeyRestoresThem()
        Dim key As String = "Test" & Guid.NewGuid().ToString("N")
        Open(key)
        CType(Ctl("chkFieldSetEnable"), CheckBox).Checked = True
        EditFactor(2, "1.5")
        ' Disposing the page stores the settings under this key, and the second Open reads them
        ' back. Head 1 was never edited and stays at 1.
        Page.Dispose()

        Open(key)
        Assert.True(CType(Ctl("chkFieldSetEnable"), CheckBox).Checked)
        Assert.Equal(1.5!, Test.HeadList(2).GainFCTR)
        Assert.Equal(1.0!, Test.HeadList(1).GainFCTR)
    End Sub

    <Fact>
    Public Sub PageWithoutRunTimeInitLoadsAndDisposes()
        ' No owner test is attached here, so the page must load and dispose without one.
        Page = New ucModField
        frm.Controls.Add(Page)
        frm.Show()
        Page.Dispose()
    End Sub
End Class
