<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmRateSheetPopup
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Columns 2 and 3 of each list have zero width, so they hold the code and ID out of view.
    ''' </summary>
    Public WithEvents _lvwRoomCategory_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwRoomCategory_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwRoomCategory_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Lists start hidden and are shown by Load. Each item's Text is the description and
    ''' SubItems(2) the ID, which both the pre-ticking code and CheckingListview compare against.
    ''' </summary>
    Public WithEvents lvwRoomCategory As System.Windows.Forms.ListView
    Public WithEvents _lvwRoomType_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwRoomType_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwRoomType_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvwRoomType As System.Windows.Forms.ListView
    Public WithEvents _lvwMealPlans_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwMealPlans_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwMealPlans_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvwMealPlans As System.Windows.Forms.ListView
    Public WithEvents lblLoading As System.Windows.Forms.Label
    ''' <summary>
    ''' Plain Enter in the meal-plan list sets Enabled to True and moves focus here. Clicking logs
    ''' the activity first and then calls fnCmdOk.
    ''' </summary>
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button

    Dim strlvwCondition As String
    Dim blnEndCheck As Boolean
    Private Const cZero As Short = 0
    Private Const cOne As Short = 1
    Private Const cTwo As Short = 2
    Private Const cThree As Short = 3
    Private Const c1365 As Int16 = 1100
    Public intMpsel As Short
    Dim intugRateRowCount As Integer
    Dim intugRateColCount As Integer
    Dim intugChildRowCount As Integer
    Dim intugChildColCount As Integer
    Dim intugTransferRowCount As Integer
    Dim intugFaclRowCount As Integer
    Dim intugSuplRowCount As Integer
    Dim mlplanText As String
    Dim RoomCatID As Integer
    Dim RoomTypeID As Integer
    Dim mealplan, roomCategory, roomCategoryText, roomType, roomTypeText As String
    Dim rcount As Integer
    Dim roomTypeIndex As Integer
    Dim childrowcnt As Integer
    Dim intOldRowCount As Integer
    Dim intoldChildRowCnt As Integer
    Dim intOldTransferRowCnt As Integer
    Dim intOldFaclRowCnt As Integer
    Dim intOldSpecRowCnt As Integer
    ''' <summary>
    ''' Load sets this to 0, then to 1 after pre-ticking when intAccoFlag is 2.
    ''' </summary>
    Dim intCheck As Integer
    ''' <summary>
    ''' These loop counters are fields, not locals, because the loops use For Me.i and For Me.j.
    ''' Load and fncheckLvw share them, which works only because Load's clearing loops end before
    ''' fncheckLvw starts.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim k As Integer
    Dim l As Integer
    Dim intCnt As Integer
    Dim intMealCnt As Integer
    Dim intMealCntCh As Integer
    Dim intColumnCount As Integer
    ''' <summary>
    ''' This is reused. It holds the grid row count for the category and room-type passes, then the
    ''' band's column count for the meal pass.
    ''' </summary>
    Dim intrcount As Integer
    Dim introomTypeId As Integer
    Dim introomCatId As Integer
    ''' <summary>
    ''' The period text of the grid's active row (column 2). Only grid rows with the same period
    ''' supply categories and room types to tick.
    ''' </summary>
    Dim strPeriod As String
    ''' <summary>
    ''' This is reset to -1 before each pass. It holds the last ID looked up, so a run of equal IDs
    ''' in consecutive rows costs one list search.
    ''' </summary>
    Dim intCheckID As Integer
    Dim strMealCode As String
    Dim strMealDesc As String
    Dim strCheckPeriod As String
    Dim strPeriodChange As String
    Dim intStartIndex As Integer
    Dim intEndIndex As Integer
    Dim strIndex As String
    Dim blnFirstTime As Boolean
    ''' <summary>
    ''' Set in Load from RGB(239, 176, 173). Meal columns whose active-row cell has this background
    ''' are not ticked.
    ''' </summary>
    Dim CellColor As Color
    ''' <summary>
    ''' Unsaved-change flag read by FormClosing, set by key presses and list clicks.
    ''' </summary>
    Dim blnFromKeypress As Boolean = False
    Dim dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' This stays True while Load fills and pre-ticks the lists. The ItemChecked events raised then
    ''' reach fnCheckKeyPress but do not set the change flag. Load clears it even when loading
    ''' throws.
    ''' </summary>
    Public blnRateSheetPopupFirst As Boolean = True
    ''' <summary>
    ''' FormClosing reads this after fnCmdOk. A Yes answer closes the dialog only when it is True.
    ''' </summary>
    Dim blnFormClosing As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' When Disposing is True the call came from Dispose(), and only then are the managed
        ' components, such as ToolTip1, released before the base form cleans up.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRateSheetPopup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvwRoomCategory = New System.Windows.Forms.ListView
        Me._lvwRoomCategory_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwRoomCategory_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwRoomCategory_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me.lvwRoomType = New System.Windows.Forms.ListView
        Me._lvwRoomType_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwRoomType_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwRoomType_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me.lvwMealPlans = New System.Windows.Forms.ListView
        Me._lvwMealPlans_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwMealPlans_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwMealPlans_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me.lblLoading = New System.Windows.Forms.Label
        Me.CmdClose = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvwRoomCategory
        '
        Me.lvwRoomCategory.BackColor = System.Drawing.SystemColors.Window
        Me.lvwRoomCategory.CheckBoxes = True
        Me.lvwRoomCategory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwRoomCategory_ColumnHeader_1, Me._lvwRoomCategory_ColumnHeader_2, Me._lvwRoomCategory_ColumnHeader_3})
        Me.lvwRoomCategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwRoomCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwRoomCategory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRoomCategory.Location = New System.Drawing.Point(9, 6)
        Me.lvwRoomCategory.Name = "lvwRoomCategory"
        Me.lvwRoomCategory.Size = New System.Drawing.Size(217, 130)
        Me.lvwRoomCategory.TabIndex = 0
        Me.lvwRoomCategory.UseCompatibleStateImageBehavior = False
        Me.lvwRoomCategory.View = System.Windows.Forms.View.Details
        Me.lvwRoomCategory.Visible = False
        '
        '_lvwRoomCategory_ColumnHeader_1
        '
        Me._lvwRoomCategory_ColumnHeader_1.Text = "Room Category"
        Me._lvwRoomCategory_ColumnHeader_1.Width = 371
        '
        '_lvwRoomCategory_ColumnHeader_2
        '
        Me._lvwRoomCategory_ColumnHeader_2.Text = "Room Category Code"
        Me._lvwRoomCategory_ColumnHeader_2.Width = 0
        '
        '_lvwRoomCategory_ColumnHeader_3
        '
        Me._lvwRoomCategory_ColumnHeader_3.Text = "Room Category ID"
        Me._lvwRoomCategory_ColumnHeader_3.Width = 0
        '
        'lvwRoomType
        '
        Me.lvwRoomType.BackColor = System.Drawing.SystemColors.Window
        Me.lvwRoomType.CheckBoxes = True
        Me.lvwRoomType.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwRoomType_ColumnHeader_1, Me._lvwRoomType_ColumnHeader_2, Me._lvwRoomType_ColumnHeader_3})
        Me.lvwRoomType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwRoomType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwRoomType.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRoomType.HoverSelection = True
        Me.lvwRoomType.Location = New System.Drawing.Point(234, 6)
        Me.lvwRoomType.Name = "lvwRoomType"
        Me.lvwRoomType.Size = New System.Drawing.Size(217, 208)
        Me.lvwRoomType.TabIndex = 1
        Me.lvwRoomType.UseCompatibleStateImageBehavior = False
        Me.lvwRoomType.View = System.Windows.Forms.View.Details
        Me.lvwRoomType.Visible = False
        '
        '_lvwRoomType_ColumnHeader_1
        '
        Me._lvwRoomType_ColumnHeader_1.Text = "Room Type"
        Me._lvwRoomType_ColumnHeader_1.Width = 371
        '
        '_lvwRoomType_ColumnHeader_2
        '
        Me._lvwRoomType_ColumnHeader_2.Text = "Room Type Code"
        Me._lvwRoomType_ColumnHeader_2.Width = 0
        '
        '_lvwRoomType_ColumnHeader_3
        '
        Me._lvwRoomType_ColumnHeader_3.Text = "Room Type ID"
        Me._lvwRoomType_ColumnHeader_3.Width = 0
        '
        'lvwMealPlans
        '
        Me.lvwMealPlans.BackColor = System.Drawing.SystemColors.Window
        Me.lvwMealPlans.CheckBoxes = True
        Me.lvwMealPlans.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwMealPlans_ColumnHeader_1, Me._lvwMealPlans_ColumnHeader_2, Me._lvwMealPlans_ColumnHeader_3})
        Me.lvwMealPlans.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwMealPlans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwMealPlans.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwMealPlans.Location = New System.Drawing.Point(9, 144)
        Me.lvwMealPlans.Name = "lvwMealPlans"
        Me.lvwMealPlans.Size = New System.Drawing.Size(217, 130)
        Me.lvwMealPlans.TabIndex = 3
        Me.lvwMealPlans.UseCompatibleStateImageBehavior = False
        Me.lvwMealPlans.View = System.Windows.Forms.View.Details
        Me.lvwMealPlans.Visible = False
        '
        '_lvwMealPlans_ColumnHeader_1
        '
        Me._lvwMealPlans_ColumnHeader_1.Text = "Meal Plans"
        Me._lvwMealPlans_ColumnHeader_1.Width = 371
        '
        '_lvwMealPlans_ColumnHeader_2
        '
        Me._lvwMealPlans_ColumnHeader_2.Text = "Meal Code"
        Me._lvwMealPlans_ColumnHeader_2.Width = 0
        '
        '_lvwMealPlans_ColumnHeader_3
        '
        Me._lvwMealPlans_ColumnHeader_3.Text = "Meal ID"
        Me._lvwMealPlans_ColumnHeader_3.Width = 0
        '
        'lblLoading
        '
        Me.lblLoading.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoading.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoading.Location = New System.Drawing.Point(136, 112)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoading.Size = New System.Drawing.Size(211, 25)
        Me.lblLoading.TabIndex = 0
        Me.lblLoading.Text = "Loading . . ."
        Me.lblLoading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLoading.Visible = False
        '
        'CmdClose
        '
        Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Image = Global.SpecialRate.My.Resources.Resources.close
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(354, 235)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(100, 40)
        Me.CmdClose.TabIndex = 5
        Me.CmdClose.Text = "      &Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = Global.SpecialRate.My.Resources.Resources.ok
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(247, 235)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmRateSheetPopup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(460, 280)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lvwRoomCategory)
        Me.Controls.Add(Me.lvwRoomType)
        Me.Controls.Add(Me.lvwMealPlans)
        Me.Controls.Add(Me.lblLoading)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmRateSheetPopup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Accommodation Detail"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Asks about saving only when blnFromKeypress marks a change. On Yes, the close goes ahead
    ''' only if blnFormClosing is True after fnCmdOk; otherwise the close is cancelled and the flag
    ''' is restored so the next close asks again. On No, the dialog closes without saving.
    ''' </summary>
    Private Sub frmRateSheetPopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As System.Windows.Forms.DialogResult
        If blnFromKeypress = True Then
            ' An answer of No matches neither branch below, so e.Cancel stays False and the dialog
            ' closes without calling fnCmdOk.
            result = FiesMessageBox.FiesMsgBox.Show("Dou you want to save the changes?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                Call fnCmdOk()
                ' The flag is cleared before the check so that a save that succeeds leaves nothing
                ' to prompt about if another close follows.
                blnFromKeypress = False
                If blnFormClosing = False Then
                    blnFromKeypress = True
                    e.Cancel = True
                End If
            End If
            ' Cancel keeps the dialog open and keeps the change flag set, so the prompt returns on
            ' the next close.
            If result = Windows.Forms.DialogResult.Cancel Then
                blnFromKeypress = True
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' List clicks count as changes only once blnRateSheetPopupFirst is False, so clicks made while
    ''' it is still True never trigger the save prompt.
    ''' </summary>
    Private Sub fnCheckKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwMealPlans.Click, lvwRoomCategory.Click, lvwRoomType.Click, lvwMealPlans.ItemChecked, lvwRoomCategory.ItemChecked, lvwRoomType.ItemChecked
        If blnRateSheetPopupFirst = False Then
            blnFromKeypress = True
        End If
    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        ' Close raises FormClosing, so the Close button goes through the same save prompt as the
        ' title-bar close and Escape.
        Me.Close()
    End Sub

    Private Sub frmRateSheetPopup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyPreview is on, so Escape (ASCII 27) is caught here even when a list has focus.
        If Asc(e.KeyChar) = 27 Then
            ' FormClosing runs inside this call and sees the flag as earlier keys and clicks left
            ' it. If the user answers Cancel there, the dialog stays open and the next line sets
            ' the flag again.
            Me.Close()
        End If
        ' This runs after Close, so Escape with no earlier change closes without a prompt. Any
        ' other key marks the dialog as changed.
        blnFromKeypress = True
    End Sub
End Class
