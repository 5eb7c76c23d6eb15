' A Windows Forms panel for the field-gain test. RunTimeInit binds it to its owning test, whose
' parameters are restored when the control loads and stored when it is disposed. Load fills the
' enable checkbox, the current-gain label and the head-list grid from the test, then sets Activate
' to refresh the default-gain label. The test's NewHead event updates the head and gain labels,
' and user edits push gain changes back to the test. RunTimeInit must run before Load, because
' Load does nothing while no test is set.
Option Explicit On

Imports Quasi97

Public Class ucModField : Implements iQSTUserControl
    Private Const ErrModID As String = "ucModField"
    ''' <summary>
    ''' WithEvents lets OwnerTest_NewHead receive the test's NewHead event, and assigning Nothing to
    ''' this field detaches that handler.
    ''' </summary>
    Private WithEvents OwnerTest As clsModField
    Property OwnerTestKey As String = "" Implements iQSTUserControl.OwnerTestKey   ''Required for all Quasi97 Test Applets
    Property Activate As Windows.Forms.MethodInvoker Implements iQSTUserControl.Activate

    Public Function GetChart(ByVal SizeXmm As Integer, ByVal SizeYmm As Integer) As System.Drawing.Image Implements Quasi97.iQSTUserControl.GetChart
        Return Nothing
    End Function
    Public ReadOnly Property LongLabel As String Implements iQSTUserControl.LongLabel


        Get
            Return OwnerTest.TestIDandSetup

        End Get

    End Property

    Public ReadOnly Property MenuPTR() As System.Windows.Forms.UserControl Implements Quasi97.iQSTUserControl.MenuPTR
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property ShortLabel As String Implements iQSTUserControl.ShortLabel
        Get
            Return OwnerTest.TestIDandSetup
        End Get

    End Property


    Public Sub PickResult(ByVal rsidx As Short) Implements Quasi97.iQSTUserControl.PickResult

    End Sub


    ''' <summary>
    ''' The object passed in is stored in a clsModField field, so it must actually be a clsModField
    ''' for the assignment to succeed.
    ''' </summary>
    Public Sub RunTimeInit(ByRef lOwnerTest As Quasi97.clsQSTTestNET) Implements Quasi97.iQSTUserControl.RunTimeInit
        OwnerTest = lOwnerTest
        OwnerTestKey = lOwnerTest.Key
    End Sub

    ''' <summary>
    ''' Parameters are stored before the reference is dropped, and the Nothing check skips all of
    ''' this for a control that never received RunTimeInit.
    ''' </summary>
    Private Sub ucModField_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If OwnerTest IsNot Nothing Then
            OwnerTest.StoreParameters()
            OwnerTest = Nothing
            OwnerTestKey = ""
        End If
    End Sub

    Private Sub ucModField_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If OwnerTest Is Nothing Then Return
        Try
            OwnerTest.RestoreParameters()
            ' Setting Checked here raises chkFieldSetEnable_CheckedChanged whenever the value
            ' changes, so ChangeGain also runs during load.
            chkFieldSetEnable.Checked = OwnerTest.FieldSetEnable
            lblCurrentFieldGain.Text = OwnerTest.GetFieldGainFromQuasi
            HeadListItemBindingSource.DataSource = OwnerTest.HeadList

            ' Activate stays Nothing until Load gets this far without an exception.
            Activate = AddressOf MyActivate
            MyActivate()

        Catch ex As Exception
            ExceptionHandler("Load", ex, ErrModID)
        End Try
    End Sub 'ucModField_Load
    Public Sub MyActivate()
        Try
            lblDefaultFieldGain.Text = OwnerTest.BaseFieldGain

        Catch ex As Exception
            ExceptionHandler("MyActivate", ex, ErrModID)
        End Try
    End Sub
    Private Sub OwnerTest_NewHead(ByVal headnum As Short, ByVal newGain As Single) Handles OwnerTest.NewHead
        ' The gain is shown with two decimals, so 1.5 displays as "1.50".
        lblCurrentFieldGain.Text = newGain.ToString("F2")
        lblHeadNum.Text = headnum.ToString()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Toggling the checkbox reapplies the gain only for the head currently selected in the global
    ''' parameters.
    ''' </summary>
    Private Sub chkFieldSetEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkFieldSetEnable.CheckedChanged
        OwnerTest.FieldSetEnable = chkFieldSetEnable.Checked
        OwnerTest.ChangeGain(qst.QuasiParameters.CurrentHead)
    End Sub

    Private Sub grdHeadList_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdHeadList.CellEndEdit
        Dim headnum As Short = qst.QuasiParameters.CurrentHead
        ' The row index is taken to be the head number, so row 0 holds head 0. Edits to other heads'
        ' factors are only stored; the gain is reapplied only for the current head.
        If e.ColumnIndex = GainFCTRDataGridViewTextBoxColumn.Index And e.RowIndex = headnum Then
            OwnerTest.ChangeGain(headnum)
        End If
    End Sub
End Class
