' Resets each item-grid row's TRD_SRT rate from that row's product master record, using the rate
' chosen in CmbRtyp, then recalculates the totals once.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Billing
    Inherits System.Windows.Forms.Form

    Private Sub BtnChageRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChageRate.Click
        ' change rate as per the selected rate type
        Dim I As Int32
        For I = 0 To DgvItem.Rows.Count - 1
            ' Rows with a blank product code, such as an empty trailing row, are skipped and keep
            ' their rate.
            If Len(Trim(RnullS(DgvItem.Item(1, I).Value))) <> 0 Then
                ProDataFn.GetProMas(Trim(RnullS(DgvItem.Item(1, I).Value)), ProData)
                If ProData.CPM_EXIST = True Then
                    ' Index 0 takes CPM_SRT and 1 takes Cpm_Wrt; any other index, including -1
                    ' when nothing is selected, takes Cpm_Crt.
                    If CmbRtyp.SelectedIndex = 0 Then
                        DgvItem.Rows(I).Cells("TRD_SRT").Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, "")
                    ElseIf CmbRtyp.SelectedIndex = 1 Then
                        DgvItem.Rows(I).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Wrt), 9, m_IDecpos, False, "")
                    Else
                        DgvItem.Rows(I).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Crt), 9, m_IDecpos, False, "")
                    End If
                End If
            End If
        Next
        Calc_Total()
    End Sub
End Class
