Option Explicit On

Imports Quasi97

''' <summary>
''' Every gain this test writes is derived from BaseFieldGain, never from the tester's current
''' FieldGain, so repeated runs do not compound the per-head factors.
''' </summary>
Public Class clsModField : Inherits clsQSTTestNET
    Private Const ErrModID As String = "clsModField"
    Private Const AppName As String = "ModField"

    ''' <summary>
    ''' GainFCTR starts at 1, so a head with no stored or edited factor leaves the base gain
    ''' unchanged.
    ''' </summary>
    Public Class HeadListItem
        Property HeadNum As Short
        Property GainFCTR As Single = 1
    End Class

    ''' <summary>
    ''' Raised only after FieldGain has been written, carrying the head index and the gain just
    ''' applied.
    ''' </summary>
    Public Event NewHead(ByVal headnum As Short, ByVal newGain As Single)

    ' One item per head of the tester; the item's index is its head number.
    Public HeadList As New List(Of HeadListItem)
    ' The tester's field gain before this test changes it.
    Public BaseFieldGain As Single
    Public FieldSetEnable As Boolean

    ''' <summary>
    ''' HeadList is sized from NumHeads once, here. BaseFieldGain is read here, before this test
    ''' changes anything, so it holds the tester's own gain.
    ''' </summary>
    Public Sub New()
        For headnum As Short = 0 To qst.QuasiParameters.NumHeads - 1
            HeadList.Add(New HeadListItem With {.HeadNum = headnum})
        Next
        BaseFieldGain = GetFieldGainFromQuasi()
    End Sub

    Public Function GetFieldGainFromQuasi() As Single
        Return qst.QuasiParameters.FieldGain
    End Function

    Public Sub ChangeGain(ByVal headnum As Short)
        Try
            Dim newGain As Single = BaseFieldGain
            ' For example, base 2 and factor 1.25 give 2.5. A head number outside HeadList throws;
            ' the catch below then leaves FieldGain unchanged and raises no event.
            If FieldSetEnable Then newGain = BaseFieldGain * HeadList(headnum).GainFCTR
            qst.QuasiParameters.FieldGain = newGain
            RaiseEvent NewHead(headnum, newGain)
        Catch ex As Exception
            ExceptionHandler("ChangeGain", ex, ErrModID)
        End Try
    End Sub

    Public Overrides Sub RunTest()
        ' CurrentHead is used directly as the HeadList index.
        ChangeGain(qst.QuasiParameters.CurrentHead)
    End Sub

    Public Sub StoreParameters()
        Try
            SaveSetting(AppName, Key, "FieldSetEnable", FieldSetEnable.ToString())
            For Each item As HeadListItem In HeadList
                ' Each head gets its own value name, for example "GainFCTR2" for head 2.
                SaveSetting(AppName, Key, "GainFCTR" & item.HeadNum, item.GainFCTR.ToString())
            Next
        Catch ex As Exception
            ExceptionHandler("StoreParameters", ex, ErrModID)
        End Try
    End Sub

    Public Sub RestoreParameters()
        Try
            ' The current value is the default, so a missing setting keeps it. If one stored value
            ' fails to convert, the catch skips every item after it.
            FieldSetEnable = CBool(GetSetting(AppName, Key, "FieldSetEnable", FieldSetEnable.ToString()))
            For Each item As HeadListItem In HeadList
                item.GainFCTR = CSng(GetSetting(AppName, Key, "GainFCTR" & item.HeadNum, item.GainFCTR.ToString()))
            Next
        Catch ex As Exception
            ExceptionHandler("RestoreParameters", ex, ErrModID)
        End Try
    End Sub
End Class
