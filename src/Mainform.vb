' Main MDI parent window. On load it sets the logged-in user's voucher rights, loads settings, and
' may rebuild the File, Trn, SalRpt, PurRpt and Tools menus from the user's stored rights. On the
' machine whose name matches the configured computer name, it also checks the database connection
' and enables Timer1. Each rebuilt item gets a Name made from its menu text, trimmed and with
' spaces replaced by underscores, and the DropDownItemClicked handlers compare that Name to choose
' which child form to open inside this window. ChkForm_Loaded lets some transaction screens open
' only once by focusing an existing child with the same Form.Name.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class Mainform
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Mainform_Load reads UsrTyp to decide whether to rebuild the menus, and each GetUserRights
    ''' call is followed by a read of UsrRightsExists, so this one instance is reused across all
    ''' five rights queries.
    ''' </summary>
    Dim UserData As New ClassUser
    Dim UserDataFn As New ClassUserFn

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Matches open children by Form.Name, not by type or caption. The first match gets focus and
    ''' True is returned so the caller skips creating another copy. False means no child has that
    ''' Name, which includes the case where no children are open.
    ''' </summary>
    Private Function ChkForm_Loaded(ByVal M_FormNm As String) As Boolean
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If frm.Name = M_FormNm Then
                frm.Focus()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' New Window and the toolbar's New button open another DumGRct child on each click, as in
    ''' Mainform2. The Windows menu's other items arrange or close the children.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewWindowToolStripMenuItem.Click, AremasToolStripButton.Click
        Dim ChildForm As New DumGRct
        ' Setting MdiParent before Show makes the form open inside this window's client area
        ' rather than as a separate top-level window; every child-opening block below follows the
        ' same order.
        ChildForm.MdiParent = Me
        ChildForm.Show()
    End Sub
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub
    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub
    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        ' ArrangeIcons only lines up children that are minimized; open children keep their
        ' positions.
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        Dim frm As Form
        ' MdiChildren returns an array of the children, so closing forms inside the loop does not
        ' disturb the iteration. A child that cancels its own closing stays open.
        For Each frm In Me.MdiChildren
            frm.Close()
        Next
    End Sub

    ''' <summary>
    ''' On the server machine: checks that the trading database answers, then lets Timer1 post the
    ''' day's trading into the accounts.
    ''' </summary>
    Private Sub OpenServer()
        Try
            ' The connection is opened only to prove the database answers; the Using block closes
            ' and disposes it straight away.
            Using Cn As New SqlConnection(m_Constring)
                Cn.Open()
            End Using
            ' Reached only if Open succeeded. Any exception from the constructor or Open lands in
            ' the Catch, which turns Timer1 off and shows the error text instead.
            Timer1.Enabled = True
        Catch ex As Exception
            Timer1.Enabled = False
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Posts today's cash and credit sales, sales-return payments and purchases into the accounts
    ''' database, as A/c Posting does for a chosen range.
    ''' </summary>
    Private Sub UpdateTrn()
        Dim Updata As New ClassAcPost
        Dim UpdataFn As New ClassAcPostFn
        ' The same yyyy-MM-dd string is passed as both start and end of every query, so each
        ' covers a single-day range made of today only.
        Dim Dt As String = Format(Date.Today, "yyyy-MM-dd")
        Updata.Pdt = Dt
        ' Every occurrence of the text NewDataSet in the returned string is replaced, which
        ' renames both the opening and the closing root tags to DocumentElement. The three lines
        ' below do the same.
        Updata.CashSalespost = Replace(UpdataFn.GetCASHSALESCLOSING(Dt, Dt), "NewDataSet", "DocumentElement")
        Updata.CreditsalePOst = Replace(UpdataFn.GetCREDITSALESCLOSING(Dt, Dt), "NewDataSet", "DocumentElement")
        Updata.Srpaypost = Replace(UpdataFn.GetSRPAYCLOSING(Dt, Dt), "NewDataSet", "DocumentElement")
        Updata.PurPost = Replace(UpdataFn.GetpurchaseCLOSING(Dt, Dt), "NewDataSet", "DocumentElement")
        ' All four strings and Pdt are set on Updata before this call, which receives the whole
        ' object along with an empty string and the same date.
        UpdataFn.InsertSalesPosting(Updata, "", Dt)
    End Sub

    Private Sub Mainform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tbl As DataTable = New DataTable
        ' All seven right flags are reset to False first, so an earlier login cannot leave a right
        ' switched on. Only the ADMIN check below sets them back to True.
        m_Language = "E"
        m_RvRight = False
        m_PvRight = False
        m_SvRight = False
        m_PuRight = False
        m_JvRight = False
        m_PrRight = False
        m_SrRight = False
        ' UCase makes the check case-insensitive, so "admin" or "Admin" also gets every right. Any
        ' other user keeps all seven flags False in this method.
        If UCase(m_LogedinUser) = "ADMIN" Then
            m_RvRight = True
            m_PvRight = True
            m_SvRight = True
            m_PuRight = True
            m_JvRight = True
            m_PrRight = True
            m_SrRight = True
        End If
        m_SyscFn.GET_SETTINGS(m_Sysc)
        ' Among the form's controls is the MdiClient that hosts the children. CType throws
        ' InvalidCastException for every other control, and that exception is swallowed, so only
        ' the MdiClient takes the form's BackColor.
        For Each ctl As Control In Me.Controls
            Try
                Dim mdi As MdiClient = CType(ctl, MdiClient)
                mdi.BackColor = Me.BackColor
            Catch icex As InvalidCastException
            End Try
        Next

        ' When UsrTyp is 0 the menus built in the designer are left as they are. Any other value
        ' replaces all five menus with the items the user has rights to.
        If Not UserData.UsrTyp = 0 Then
            ' Clearing first means the menu holds only granted items. If UsrRightsExists is false
            ' after the query, the menu stays empty.
            Me.FileMenu.DropDownItems.Clear()
            Dim A As Integer = 0
            tbl = UserDataFn.GetUserRights(m_LogedinUser, "File", "", UserData)
            If UserData.UsrRightsExists Then
                For Each row As DataRow In tbl.Rows
                    ' Add creates an item whose text is the UR_MENU value. Because the menu was
                    ' just cleared, index A is always the item just added. Its Name is that text
                    ' trimmed, with inner spaces turned into underscores; for example " Tax File "
                    ' becomes "Tax_File", which FileMenu_DropDownItemClicked recognises.
                    Me.FileMenu.DropDownItems.Add(RnullS(row("UR_MENU")))
                    Me.FileMenu.DropDownItems(A).Name = Replace(Trim(RnullS(row("UR_MENU"))), " ", "_")
                    A = A + 1
                Next
            End If

            ' Same rebuild for the Trn menu. The resulting Names must match the strings tested in
            ' TrnMenu_DropDownItemClicked, or a click does nothing.
            Me.TrnMenu.DropDownItems.Clear()
            A = 0
            tbl = UserDataFn.GetUserRights(m_LogedinUser, "Trn", "", UserData)
            If UserData.UsrRightsExists Then
                For Each row As DataRow In tbl.Rows
                    Me.TrnMenu.DropDownItems.Add(RnullS(row("UR_MENU")))
                    Me.TrnMenu.DropDownItems(A).Name = Replace(Trim(RnullS(row("UR_MENU"))), " ", "_")
                    A = A + 1
                Next
            End If

            ' Same rebuild for the sales-report menu, keyed by SalRptMenu_DropDownItemClicked.
            Me.SalRptMenu.DropDownItems.Clear()
            A = 0
            tbl = UserDataFn.GetUserRights(m_LogedinUser, "SalRpt", "", UserData)
            If UserData.UsrRightsExists Then
                For Each row As DataRow In tbl.Rows
                    Me.SalRptMenu.DropDownItems.Add(RnullS(row("UR_MENU")))
                    Me.SalRptMenu.DropDownItems(A).Name = Replace(Trim(RnullS(row("UR_MENU"))), " ", "_")
                    A = A + 1
                Next
            End If

            ' Same rebuild for the purchase-report menu, keyed by PurRptMenu_DropDownItemClicked.
            Me.PurRptMenu.DropDownItems.Clear()
            A = 0
            tbl = UserDataFn.GetUserRights(m_LogedinUser, "PurRpt", "", UserData)
            If UserData.UsrRightsExists Then
                For Each row As DataRow In tbl.Rows
                    Me.PurRptMenu.DropDownItems.Add(RnullS(row("UR_MENU")))
                    Me.PurRptMenu.DropDownItems(A).Name = Replace(Trim(RnullS(row("UR_MENU"))), " ", "_")
                    A = A + 1
                Next
            End If


            ' Same rebuild for the Tools menu, keyed by ToolsMenu_DropDownItemClicked.
            Me.ToolsMenu.DropDownItems.Clear()
            A = 0
            tbl = UserDataFn.GetUserRights(m_LogedinUser, "Tools", "", UserData)
            If UserData.UsrRightsExists Then
                For Each row As DataRow In tbl.Rows
                    Me.ToolsMenu.DropDownItems.Add(RnullS(row("UR_MENU")))
                    Me.ToolsMenu.DropDownItems(A).Name = Replace(Trim(RnullS(row("UR_MENU"))), " ", "_")
                    A = A + 1
                Next
            End If
        End If

        Me.WindowState = FormWindowState.Maximized
        ' The title and the status bar both show the firm and the logged-in user.
        Me.Text = "BrideMex - VER 2.4C   " & m_sFirm & "   User:" & m_LogedinUser
        ToolStripStatusLabel1.Text = m_sFirm & " User:" & m_LogedinUser
        ' Case-insensitive comparison of the configured machine name with this machine's name.
        ' Only on a match is the database check run and Timer1 enabled. On every other machine
        ' Timer1 is switched off explicitly.
        If UCase(m_Computername) = UCase(ComputerName) Then
            OpenServer()
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub UndoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Purchase.Click

    End Sub


    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Supplier_Details.Click

    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Settings.Click


    End Sub

    Private Sub PrintSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sales_Man_Master.Click

    End Sub

    Private Sub BranchMasterFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New Brmas
        f.MdiParent = Me
        f.Show()
    End Sub

    Private Sub FinanceirMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub VehReceiptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UserAdminToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles User_Admin.Click

    End Sub

    Private Sub EditMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrnMenu.Click

    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Billing.Click

    End Sub

    Private Sub Mnu12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Company_Details.Click

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Group_Master.Click

    End Sub

    Private Sub BankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PostdatedchequeentryMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DoctorMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CustomerMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Customer_Master.Click

    End Sub

    Private Sub DosageMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DDCMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DownloadDDCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EclaimToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EclaimSubmissionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a child chosen by the clicked item's Name, as built at load. None of these branches
    ''' calls ChkForm_Loaded, so each click opens another copy. A Name that matches no test does
    ''' nothing. The separate If blocks are all evaluated, but an item has only one Name, so at most
    ''' one form opens.
    ''' </summary>
    Private Sub FileMenu_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FileMenu.DropDownItemClicked
        If e.ClickedItem.Name = "Tax_File" Then
            Dim F As New PtaxMaster
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Product_Details" Then
            Dim F As New ProductMaster
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Firm_Details" Then
            Dim F As New Firmmas
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Company_Details" Then
            Dim F As New CompanyMaster
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Supplier_Details" Then
            Dim F As New SupplierMaster
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Product_Sub_Group" Then
            Dim F As New ProductCategory
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Settings" Then
            Dim X As New Settings
            X.MdiParent = Me
            X.Show()
        End If
        If e.ClickedItem.Name = "Group_Master" Then
            Dim F As New GenericMaster
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "User_Admin" Then
            Dim F As New UserMas
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Sales_Man_Master" Then
            Dim F As New SalesManMaster
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Customer_Master" Then
            Dim F As New CustomerMaster
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Scrap_Master" Then
            Dim F As New ScrapMaster
            F.MdiParent = Me
            F.Show()
        End If
    End Sub

    Private Sub TrnMenu_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TrnMenu.DragEnter

    End Sub

    ''' <summary>
    ''' The first six screens are guarded by ChkForm_Loaded. The string passed is the child's
    ''' Form.Name, which can differ from the menu Name; for example Stock_Adjustment checks for
    ''' "SPAdj". If that string does not equal the form's actual Name, the guard never finds it and
    ''' a new copy opens each time.
    ''' </summary>
    Private Sub TrnMenu_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TrnMenu.DropDownItemClicked
        If e.ClickedItem.Name = "Cashier" Then
            If Not ChkForm_Loaded("Cashier") Then
                Dim F As New Cashier
                F.MdiParent = Me
                F.Show()
            End If
        End If
        If e.ClickedItem.Name = "Stock_Adjustment" Then
            If Not ChkForm_Loaded("SPAdj") Then
                Dim F As New SPAdj
                F.MdiParent = Me
                F.Show()
            End If
        End If
        If e.ClickedItem.Name = "Opening_Entry" Then
            If Not ChkForm_Loaded("OpEntry") Then
                Dim F As New OpEntry
                F.MdiParent = Me
                F.Show()
            End If
        End If
        If e.ClickedItem.Name = "Purchase" Then
            If Not ChkForm_Loaded("GRct") Then
                Dim F As New GRct
                F.MdiParent = Me
                F.Show()
            End If
        End If
        If e.ClickedItem.Name = "Redeem_Point" Then
            If Not ChkForm_Loaded("Redeem") Then
                Dim F As New Redeem
                F.MdiParent = Me
                F.Show()
            End If
        End If
        ' Purchase_Return and Update_Rate form one If/ElseIf pair, so they exclude each other;
        ' both are still guarded by ChkForm_Loaded.
        If e.ClickedItem.Name = "Purchase_Return" Then
            If Not ChkForm_Loaded("PurchaseReturn") Then
                Dim F As New PurchaseReturn
                F.MdiParent = Me
                F.Show()
            End If
        ElseIf e.ClickedItem.Name = "Update_Rate" Then
            If Not ChkForm_Loaded("RateUpd") Then
                Dim F As New RateUpd
                F.MdiParent = Me
                F.Show()
            End If
        End If
        ' From here to the end of the handler, nothing checks for an open copy, so every click
        ' adds another window of that type.
        If e.ClickedItem.Name = "Billing" Then
            Dim F As New Billing
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Bar_Code" Then
            Dim F As New EINV
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Repack" Then
            Dim F As New Repack
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Payment_Voucher" Then
            Dim F As New PayVou
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Sales_Return" Then
            Dim F As New SalesReturn
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Combo_Pack" Then
            Dim F As New Combopack
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Counter_Close" Then
            Dim I As New CounterClose
            I.MdiParent = Me
            I.Show()
        End If
        If e.ClickedItem.Name = "Exchange" Then
            Dim F As New Exchange
            F.MdiParent = Me
            F.Show()
        End If
    End Sub

    Private Sub SalRptMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalRptMenu.Click

    End Sub
    ''' <summary>
    ''' An ElseIf chain handles the GST and register reports, then separate If blocks handle the
    ''' rest. Names are unique per item, so at most one report opens. Every report opens a new copy
    ''' on each click, and unmatched Names are ignored.
    ''' </summary>
    Private Sub SalRptMenu_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles SalRptMenu.DropDownItemClicked


        If e.ClickedItem.Name = "Sales_Return_Register" Then
            Dim F As New GstSretReg
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "HSN_YEARLY" Then
            Dim F As New GSTR1HSNyly
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "TRANS2" Then
            Dim F As New Trans2
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Documents" Then
            Dim F As New Gstdocuments
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "GSTR2_Matching" Then
            Dim F As New GSTR2MATCHNEW
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "GSTR1_B2B" Then
            Dim F As New GSTR1B2B
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "HSN_Validate" Then
            Dim F As New HSNValidate
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "GSTR1_CDNUR" Then
            Dim F As New GSTR1CDNUR
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "GSTR1_CDNR" Then
            Dim F As New GSTR1CDNR
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "GSTR1_HSN" Then
            Dim F As New GSTR1HSNNEW
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "GSTR1_B2CS" Then
            Dim F As New GSTR1B2CS
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "GSTR1_B2CL" Then
            Dim F As New GSTR1B2CL
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Sales_Register_Billwise" Then
            Dim F As New VatSalesRegBillwise
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Commission_Report" Then
            Dim F As New RepCommission
            F.MdiParent = Me
            F.Show()
        End If
        ' This and the following If blocks are checked even after an ElseIf branch above has
        ' opened a form, but they cannot also match the same Name.
        If e.ClickedItem.Name = "Billwise_GP" Then
            Dim F As New GpBil
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Gst_Summary" Then
            Dim F As New GstSummary
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Sales_Summary" Then
            Dim F As New GstSalesSum
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Sales_Register" Then
            Dim F As New SalesCashReg
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Sales_Return_Summary" Then
            Dim F As New GstSretSum
            F.MdiParent = Me
            F.Show()
        End If
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change_Password.Click

    End Sub

    ''' <summary>
    ''' The Tools items dispatch the same way, by Name and with no single-instance guard. Task and
    ''' Patch share one If/ElseIf pair.
    ''' </summary>
    Private Sub ToolsMenu_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolsMenu.DropDownItemClicked
        If e.ClickedItem.Name = "Ac_Posting" Then
            Dim F As New AcPost
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Change_Password" Then
            Dim F As New ChangePswd
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Task" Then
            Dim F As New DownloadFlip
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Patch" Then
            Dim F As New Patch
            F.MdiParent = Me
            F.Show()
        End If
        If e.ClickedItem.Name = "Backup" Then
            Dim F As New Backup
            F.MdiParent = Me
            F.Show()
        End If
    End Sub

    Private Sub PPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Patch.Click

    End Sub
    Private Sub PurRptMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurRptMenu.Click

    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Backup.Click

    End Sub
    Private Sub Purchase_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Purchase_Register.Click

    End Sub

    Private Sub Purchase_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles Purchase.DropDownItemClicked

    End Sub

    ''' <summary>
    ''' Two If/ElseIf pairs cover the purchase return reports and the purchase register reports.
    ''' Each match opens a new report window, and a Name outside these four does nothing.
    ''' </summary>
    Private Sub PurRptMenu_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles PurRptMenu.DropDownItemClicked
        If e.ClickedItem.Name = "Purchase_Return_Register" Then
            Dim F As New PretGstReg
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Purchase_Return_Summary" Then
            Dim F As New GstPretSum
            F.MdiParent = Me
            F.Show()
        End If

        If e.ClickedItem.Name = "Purchase_Register" Then
            Dim F As New PurchaseGstReg
            F.MdiParent = Me
            F.Show()
        ElseIf e.ClickedItem.Name = "Purchase_Summary" Then
            Dim F As New GstPurchaseSum
            F.MdiParent = Me
            F.Show()
        End If

    End Sub

End Class
