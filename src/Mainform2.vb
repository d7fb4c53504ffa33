''' <summary>
''' An MDI parent window that hosts the program's child screens. Menu and toolbar clicks create
''' child forms and set this window as their MdiParent before showing them, so each one opens inside
''' its client area. Other handlers rearrange the open children or close them all. ChkForm_Loaded
''' looks through MdiChildren for a form with a given name and brings it to the front.
''' </summary>
Public Class Mainform2
    Dim UserData As New ClassUser
    Dim UserDataFn As New ClassUserFn
    Private m_ChildFormNumber As Integer
    ''' <summary>
    ''' Three controls share this handler through its Handles clause. Each click builds a new
    ''' DumGRct, so clicking twice opens two separate copies rather than reusing one. MdiParent has
    ''' to be set before Show so the form opens inside this window and not as a top-level window.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewWindowToolStripMenuItem.Click, AremasToolStripButton.Click, Product_Details.Click
        Dim ChildForm As New DumGRct
        ChildForm.MdiParent = Me
        ChildForm.Show()
    End Sub
    ''' <summary>
    ''' Returns True and focuses the first open child whose Name (the control name, not the title
    ''' bar text) equals M_FormNm. It returns False when no children are open or none match.
    ''' Example: with children named "Brmas" and "DumGRct" open, passing "Brmas" focuses that form
    ''' and returns True. Passing "brmas" returns False, because the = comparison here is
    ''' case-sensitive under the default Option Compare Binary.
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
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    ''' <summary>
    ''' The three LayoutMdi calls below act only on this window's MDI children. Cascade stacks them
    ''' offset, and the two tile modes split the client area between them.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub
    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub
    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    ''' <summary>
    ''' ArrangeIcons lines up only minimized children along the bottom of the client area. Children
    ''' that are not minimized are left where they are.
    ''' </summary>
    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub
    ''' <summary>
    ''' MdiChildren returns an array, so closing forms inside the loop does not change the sequence
    ''' being walked. A child whose FormClosing handler cancels the close stays open, and the loop
    ''' moves on to the next one.
    ''' </summary>
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        Dim frm As Form
        For Each frm In Me.MdiChildren
            frm.Close()
        Next
    End Sub
    Private Sub Mainform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub PrintSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub BranchMasterFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Brmas
        Dim ChildForm As New Brmas
        ' As in ShowNewForm, the parent is assigned before Show so this Brmas form is created as
        ' an MDI child.
        ChildForm.MdiParent = Me
        ChildForm.Show()
    End Sub
    Private Sub FinanceirMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub VehReceiptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub UserAdminToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub EditMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Mnu12_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub BankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub PostdatedchequeentryMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub DoctorMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub CustomerMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
    Private Sub TrnMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    End Sub
    ''' <summary>
    ''' This handler is attached to SalesToolStripMenuItem through Handles. Many handlers above have
    ''' no Handles clause, so they run only if they are attached somewhere else.
    ''' </summary>
    Private Sub SalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesToolStripMenuItem.Click

    End Sub
End Class
