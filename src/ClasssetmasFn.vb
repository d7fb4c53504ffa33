' Reads the single settings row that the server object's fvGET_SETTINGS returns for m_AcConstring
' and copies its columns into the Classsetmas passed by reference. Coded columns, such as
' "0"/"1"/"2" or "Y" flags, become booleans, numbers or display words. Cells go through RnullS or
' rnull before they are trimmed or compared. Exists tells the caller whether a complete row was
' loaded. Errors only show a message box, so after a failure the caller holds a partly filled
' object.
Imports System.Data
Imports System.Data.SqlClient
Public Class ClasssetmasFn
    Dim Srv As New ClassServer
    Public Sub GET_SETTINGS(ByRef SYdata As Classsetmas)
        Dim dtG As New DataSet
        Try
            dtG = Srv.fvGET_SETTINGS(m_AcConstring)
            ' Only row 0 is read, and any extra rows are ignored. An empty table sets Exists to
            ' False and leaves every other field as it was. A result with no tables throws into
            ' the Catch.
            If dtG.Tables(0).Rows.Count > 0 Then
                SYdata.CashGroup = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_CASHGRP")))
                SYdata.ChargesCode = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_BCCODE")))
                SYdata.DiscountCode = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_DISCODE")))
                ' Any nonzero amount gives -1, which is VB's True value, and zero gives 0.
                If rnull(dtG.Tables(0).Rows(0).Item("SY_mrpamt")) = 0.0 Then
                    SYdata.MrpColumn = 0
                Else
                    SYdata.MrpColumn = -1
                End If
                SYdata.TopMargin = Val(rnull(dtG.Tables(0).Rows(0).Item("SY_topmar")))
                SYdata.TemPdir = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_Tmpdir")))
                ' The value is not trimmed here. Any value other than "0", "1" or "2" leaves
                ' PrintStyle as it was.
                If rnull(dtG.Tables(0).Rows(0).Item("SY_PS")) = "0" Then
                    SYdata.PrintStyle = 0
                ElseIf rnull(dtG.Tables(0).Rows(0).Item("SY_PS")) = "1" Then
                    SYdata.PrintStyle = 1
                ElseIf rnull(dtG.Tables(0).Rows(0).Item("SY_PS")) = "2" Then
                    SYdata.PrintStyle = 2
                End If
                ' Only an exact uppercase "Y" after trimming gives True, so "y" or a blank cell
                ' reads as False.
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_MUL"))) = "Y" Then
                    SYdata.MultiVoucher = True
                Else
                    SYdata.MultiVoucher = False
                End If
                SYdata.Linestobeprinted = Val(rnull(dtG.Tables(0).Rows(0).Item("SY_PL")))
                SYdata.TotalLines = Val(rnull(dtG.Tables(0).Rows(0).Item("SY_NL")))
                ' This and the similar flags below treat anything other than exactly "0" after
                ' trimming as on.
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_SKP"))) = "0" Then
                    SYdata.SkipafterGrou = False
                Else
                    SYdata.SkipafterGrou = True
                End If
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_SKA"))) = "0" Then
                    SYdata.SkipafterAc = False
                Else
                    SYdata.SkipafterAc = True
                End If
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_LOCK"))) = "0" Then
                    SYdata.Customcolor = False
                Else
                    SYdata.Customcolor = True
                End If
                ' The codes do not follow display order: "1" means None, "0" means Blank and "2"
                ' means Line. Any other code leaves LineSpace unchanged.
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_Ls"))) = "1" Then
                    SYdata.LineSpace = "None"
                ElseIf Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_Ls"))) = "0" Then
                    SYdata.LineSpace = "Blank"
                ElseIf Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_Ls"))) = "2" Then
                    SYdata.LineSpace = "Line"
                End If
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_VNN"))) = "0" Then
                    SYdata.VouRef = "No"
                Else
                    SYdata.VouRef = "Yes"
                End If
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_SS"))) = "0" Then
                    SYdata.SalesSummary = False
                Else
                    SYdata.SalesSummary = True
                End If
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_CS"))) = "0" Then
                    SYdata.Collectionsummary = False
                Else
                    SYdata.Collectionsummary = True
                End If
                ' The dates are assigned with no null handling. A DBNull here throws into the
                ' Catch, which skips every later field and Exists.
                SYdata.AcStartDate = dtG.Tables(0).Rows(0).Item("SY_ACSD")
                SYdata.AcEndDate = dtG.Tables(0).Rows(0).Item("SY_ACED")
                SYdata.AcEntryStartDate = dtG.Tables(0).Rows(0).Item("SY_ACLSD")
                SYdata.AcEntryEndDate = dtG.Tables(0).Rows(0).Item("SY_ACLED")
                If Trim(rnull(dtG.Tables(0).Rows(0).Item("SY_pro"))) = "0" Then
                    SYdata.Profitcentre = False
                Else
                    SYdata.Profitcentre = True
                End If

                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_BRACCT"))) = "Y" Then
                    SYdata.BranchAccounting = True
                Else
                    SYdata.BranchAccounting = False
                End If
                SYdata.DefaultBranch = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_BRANCH")))
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_BOUT"))) = "Y" Then
                    SYdata.Boutstanding = True
                Else
                    SYdata.Boutstanding = False
                End If
                ' This overwrites the TemPdir value set earlier. It must run before TempDbase,
                ' which uses TemPdir as the Jet data source.
                SYdata.TemPdir = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_TMPDIR")))
                SYdata.TempDbase = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & SYdata.TemPdir
                If Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_POUT"))) = "Y" Then
                    SYdata.BPayment = True
                Else
                    SYdata.BPayment = False
                End If

                SYdata.CashCode = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_CA")))
                SYdata.PurchaseGroup = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_PR")))
                SYdata.SalesGroup = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_SA")))
                SYdata.SundryDebtorsGroup = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_SD")))
                SYdata.SundryCreditorsGroup = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_CD")))
                SYdata.BankGroup = Trim(RnullS(dtG.Tables(0).Rows(0).Item("SY_BA")))
                ' This is set last, so True means every assignment above completed.
                SYdata.Exists = True
            Else
                SYdata.Exists = False
            End If
        Catch ex As Exception
            ' The exception is not rethrown. The caller cannot tell a failure from success except
            ' through Exists, which stays at its previous value.
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

End Class
