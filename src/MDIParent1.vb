''' <summary>
''' Hosts the program's windows as an MDI container and routes menu and toolbar actions to them. On
''' load it shows Form5 maximized as a child and sets Form3's parent. It sets the shared values
''' MultGlobal, Menor and ScChg, calls ObjectsCreation, and starts Timer1, whose first tick loads a
''' demo spectrum through Form5. Opening a file first runs Form5's mark or move button handler if
''' that mode is active, then stores the chosen path in CurFileOpen and CurFileOpenSafe. It then
''' hands off to one of Form5's readers according to the file extension.
''' </summary>
Public Class MDIParent1

    ''' <summary>
    ''' Only ever increases, so window titles keep counting up even after earlier windows are
    ''' closed.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewWindowToolStripMenuItem.Click, NewToolStripButton.Click
        ' Create a new instance of the child form.
        Dim ChildForm As New System.Windows.Forms.Form
        ' Make it a child of this MDI form before showing it.
        ChildForm.MdiParent = Me

        ' Incremented before use, so the first new window is titled "Window 1".
        m_ChildFormNumber += 1
        ChildForm.Text = "Window " & m_ChildFormNumber

        ChildForm.Show()
    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click

        ' A caption of "End Mark" or "End Move" is taken as an active mode, and that button's
        ' click handler is run with a Nothing sender before a new file is chosen.
        If Form5.Button2.Text = "End Mark" Then Form5.Button2_Click(Nothing, New EventArgs)
        If Form5.Button3.Text = "End Move" Then Form5.Button3_Click(Nothing, New EventArgs)

        ' Both menus are hidden before the dialog opens and are not shown again here, even if the
        ' dialog is cancelled.
        FormHeaderToolStripMenuItem.Visible = False
        ViewMenu.Visible = False

        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
        OpenFileDialog.Filter = "Infrared Spectra (*.sp;*.txt;*.dx;*.jdx;*.prn)|*.sp;*.txt;*.dx;*.jdx;*.prn|All Files(*.*)|*.*"
        If (OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            ' The path is stored in shared values before a reader is called, the same order
            ' Timer1_Tick uses, because the readers take no arguments.
            CurFileOpen = OpenFileDialog.FileName
            CurFileOpenSafe = OpenFileDialog.SafeFileName
            Dim Extension As String
            Extension = System.IO.Path.GetExtension(OpenFileDialog.FileName)
            ' The comparison ignores case, so "DATA.SP" gives ".SP", which matches ".sp" and goes
            ' to OpenIrFile. An extension outside the list, picked through "All Files", runs no
            ' reader, but CurFileOpen has still been replaced.
            If String.Compare(Extension, ".sp", True) = 0 Then
                Form5.OpenIrFile()
            ElseIf String.Compare(Extension, ".txt", True) = 0 Or String.Compare(Extension, ".dx", True) = 0 Or String.Compare(Extension, ".jdx", True) = 0 Then
                ' ".txt", ".dx" and ".jdx" files all go to the same JCAMP reader.
                Form5.OpenIrFileJCamp()
            ElseIf String.Compare(Extension, ".prn", True) = 0 Then
                Form5.ReadingPRN()
            End If
        End If

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        If (SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = SaveFileDialog.FileName
        End If

    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click

    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The toolbar's visibility follows the menu item's Checked state at the time of the click.
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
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
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ' MdiChildren returns an array, so closing forms while looping does not disturb the
            ' loop. Form5 is a child as well, so it is closed with the rest.
            ChildForm.Close()
        Next
    End Sub

    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The parent is assigned before Show so that Form5 opens inside this window.
        Form5.MdiParent = Me
        Form5.Show()
        Form5.WindowState = FormWindowState.Maximized
        ' Form3 is made a child here but is not shown.
        Form3.MdiParent = Me
        ' The global multiplier starts at 1 and is mirrored into Form5's TextBox3.
        MultGlobal = 1
        Menor = False
        Form5.TextBox3.Text = MultGlobal
        Call ObjectsCreation()
        ScChg = True
        ' Loading the demo on a timer tick lets Load finish and the window appear before the file
        ' is read.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the demo file loads only on the first tick.
        Timer1.Enabled = False
        ' DEMO.SP is expected in the application's own folder.
        CurFileOpen = My.Application.Info.DirectoryPath & "\DEMO.SP"
        CurFileOpenSafe = "DEMO.SP"
        Form5.OpenIrFile()
    End Sub

    Private Sub FormCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormCheckToolStripMenuItem.Click
        FormCheck.Show()
    End Sub

    Private Sub FormHeaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormHeaderToolStripMenuItem.Click
        ' Both RTF files are reloaded from the application folder on every click, replacing what
        ' the boxes held before.
        FormHeader.RichTextBox1.LoadFile(My.Application.Info.DirectoryPath & "\HeaderTitle.rtf")
        FormHeader.RText1.LoadFile(My.Application.Info.DirectoryPath & "\PEFileHeader.rtf")
        FormHeader.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub HowToFindAndModifyTheExamplesFolderToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                                           ByVal e As System.EventArgs) _
        Handles HowToFindAndModifyTheExamplesFolderToolStripMenuItem.Click
        Form8.Show()
    End Sub

    Private Sub SplashToolStripMenuItem_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
        Handles SplashToolStripMenuItem.Click
        SplashScreen1.Show()
    End Sub

End Class
