<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CurrentPatients
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fgCurrentPatients As C1.Win.C1FlexGrid.C1FlexGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CurrentPatients))
        Me.fgCurrentPatients = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnSelect = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.rbIncompleteNotes = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbCheckedIn = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbSortTimeIn = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbSortPatientName = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.SwLabel2 = New Melralin.Solutions.swWindowControls.swLabel
        Me.pnlSortForCheckedIn = New Melralin.Solutions.swWindowControls.swPanel
        Me.fgIncompleteNotes = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlIncompleteNotes = New Melralin.Solutions.swWindowControls.swPanel
        Me.rbProvider = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbPatName = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.rbVisitDate = New Melralin.Solutions.swWindowControls.swRadioButton
        Me.pbRemove = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbGoToNote = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.cmbProvider = New Melralin.Solutions.swWindowControls.swComboBox
        Me.SwLabel13 = New Melralin.Solutions.swWindowControls.swLabel
        Me.tUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgCurrentPatients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSortForCheckedIn.SuspendLayout()
        CType(Me.fgIncompleteNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIncompleteNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbGoToNote)
        Me.pnlStandard.Controls.Add(Me.pbRemove)
        Me.pnlStandard.Controls.Add(Me.btnSelect)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 520)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbRemove, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbGoToNote, 0)
        '
        'fgCurrentPatients
        '
        Me.fgCurrentPatients.AllowEditing = False
        Me.fgCurrentPatients.ColumnInfo = resources.GetString("fgCurrentPatients.ColumnInfo")
        Me.fgCurrentPatients.ExtendLastCol = True
        Me.fgCurrentPatients.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgCurrentPatients.Location = New System.Drawing.Point(88, 96)
        Me.fgCurrentPatients.Name = "fgCurrentPatients"
        Me.fgCurrentPatients.Rows.DefaultSize = 30
        Me.fgCurrentPatients.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCurrentPatients.Size = New System.Drawing.Size(768, 416)
        Me.fgCurrentPatients.StyleInfo = resources.GetString("fgCurrentPatients.StyleInfo")
        Me.fgCurrentPatients.TabIndex = 6
        '
        'btnSelect
        '
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelect.Location = New System.Drawing.Point(8, 152)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(64, 64)
        Me.btnSelect.TabIndex = 3
        Me.btnSelect.Text = "Select Patient"
        '
        'rbIncompleteNotes
        '
        Me.rbIncompleteNotes.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbIncompleteNotes.BackColor = System.Drawing.Color.Transparent
        Me.rbIncompleteNotes.Location = New System.Drawing.Point(432, 8)
        Me.rbIncompleteNotes.Name = "rbIncompleteNotes"
        Me.rbIncompleteNotes.Size = New System.Drawing.Size(288, 40)
        Me.rbIncompleteNotes.TabIndex = 14
        Me.rbIncompleteNotes.Text = "Show Patients With Incomplete Notes"
        Me.rbIncompleteNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbIncompleteNotes.UseVisualStyleBackColor = False
        Me.rbIncompleteNotes.ZCheckedColor = 0
        Me.rbIncompleteNotes.ZColumnName = Nothing
        Me.rbIncompleteNotes.ZControlId = 0
        Me.rbIncompleteNotes.ZDatabaseValue = Nothing
        Me.rbIncompleteNotes.ZFamily = 0
        Me.rbIncompleteNotes.ZIsKey = False
        Me.rbIncompleteNotes.ZSaveValue = Nothing
        Me.rbIncompleteNotes.ZTableName = Nothing
        '
        'rbCheckedIn
        '
        Me.rbCheckedIn.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCheckedIn.BackColor = System.Drawing.Color.Transparent
        Me.rbCheckedIn.Location = New System.Drawing.Point(88, 8)
        Me.rbCheckedIn.Name = "rbCheckedIn"
        Me.rbCheckedIn.Size = New System.Drawing.Size(288, 40)
        Me.rbCheckedIn.TabIndex = 13
        Me.rbCheckedIn.Text = "Show Checked In Patients"
        Me.rbCheckedIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCheckedIn.UseVisualStyleBackColor = False
        Me.rbCheckedIn.ZCheckedColor = 0
        Me.rbCheckedIn.ZColumnName = Nothing
        Me.rbCheckedIn.ZControlId = 0
        Me.rbCheckedIn.ZDatabaseValue = Nothing
        Me.rbCheckedIn.ZFamily = 0
        Me.rbCheckedIn.ZIsKey = False
        Me.rbCheckedIn.ZSaveValue = Nothing
        Me.rbCheckedIn.ZTableName = Nothing
        '
        'rbSortTimeIn
        '
        Me.rbSortTimeIn.BackColor = System.Drawing.Color.Transparent
        Me.rbSortTimeIn.Location = New System.Drawing.Point(144, 8)
        Me.rbSortTimeIn.Name = "rbSortTimeIn"
        Me.rbSortTimeIn.Size = New System.Drawing.Size(104, 24)
        Me.rbSortTimeIn.TabIndex = 17
        Me.rbSortTimeIn.Text = "Time In"
        Me.rbSortTimeIn.UseVisualStyleBackColor = False
        Me.rbSortTimeIn.ZCheckedColor = 0
        Me.rbSortTimeIn.ZColumnName = "tolerated"
        Me.rbSortTimeIn.ZControlId = 0
        Me.rbSortTimeIn.ZDatabaseValue = Nothing
        Me.rbSortTimeIn.ZFamily = 0
        Me.rbSortTimeIn.ZIsKey = False
        Me.rbSortTimeIn.ZSaveValue = Nothing
        Me.rbSortTimeIn.ZTableName = Nothing
        '
        'rbSortPatientName
        '
        Me.rbSortPatientName.BackColor = System.Drawing.Color.Transparent
        Me.rbSortPatientName.Location = New System.Drawing.Point(8, 8)
        Me.rbSortPatientName.Name = "rbSortPatientName"
        Me.rbSortPatientName.Size = New System.Drawing.Size(120, 24)
        Me.rbSortPatientName.TabIndex = 16
        Me.rbSortPatientName.Text = "Patient Name"
        Me.rbSortPatientName.UseVisualStyleBackColor = False
        Me.rbSortPatientName.ZCheckedColor = 0
        Me.rbSortPatientName.ZColumnName = ""
        Me.rbSortPatientName.ZControlId = 0
        Me.rbSortPatientName.ZDatabaseValue = Nothing
        Me.rbSortPatientName.ZFamily = 1
        Me.rbSortPatientName.ZIsKey = False
        Me.rbSortPatientName.ZSaveValue = Nothing
        Me.rbSortPatientName.ZTableName = Nothing
        '
        'SwLabel2
        '
        Me.SwLabel2.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel2.Location = New System.Drawing.Point(88, 64)
        Me.SwLabel2.Name = "SwLabel2"
        Me.SwLabel2.Size = New System.Drawing.Size(88, 24)
        Me.SwLabel2.TabIndex = 15
        Me.SwLabel2.Text = "Sort By:"
        Me.SwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSortForCheckedIn
        '
        Me.pnlSortForCheckedIn.BackColor = System.Drawing.Color.Transparent
        Me.pnlSortForCheckedIn.Controls.Add(Me.rbSortTimeIn)
        Me.pnlSortForCheckedIn.Controls.Add(Me.rbSortPatientName)
        Me.pnlSortForCheckedIn.Location = New System.Drawing.Point(176, 56)
        Me.pnlSortForCheckedIn.Name = "pnlSortForCheckedIn"
        Me.pnlSortForCheckedIn.Size = New System.Drawing.Size(368, 32)
        Me.pnlSortForCheckedIn.TabIndex = 55
        Me.pnlSortForCheckedIn.ZPanelType = 1
        '
        'fgIncompleteNotes
        '
        Me.fgIncompleteNotes.AllowEditing = False
        Me.fgIncompleteNotes.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgIncompleteNotes.ColumnInfo = resources.GetString("fgIncompleteNotes.ColumnInfo")
        Me.fgIncompleteNotes.ExtendLastCol = True
        Me.fgIncompleteNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgIncompleteNotes.Location = New System.Drawing.Point(89, 96)
        Me.fgIncompleteNotes.Name = "fgIncompleteNotes"
        Me.fgIncompleteNotes.Rows.DefaultSize = 30
        Me.fgIncompleteNotes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgIncompleteNotes.Size = New System.Drawing.Size(768, 416)
        Me.fgIncompleteNotes.StyleInfo = resources.GetString("fgIncompleteNotes.StyleInfo")
        Me.fgIncompleteNotes.TabIndex = 56
        '
        'pnlIncompleteNotes
        '
        Me.pnlIncompleteNotes.BackColor = System.Drawing.Color.Transparent
        Me.pnlIncompleteNotes.Controls.Add(Me.rbProvider)
        Me.pnlIncompleteNotes.Controls.Add(Me.rbPatName)
        Me.pnlIncompleteNotes.Controls.Add(Me.rbVisitDate)
        Me.pnlIncompleteNotes.Location = New System.Drawing.Point(176, 56)
        Me.pnlIncompleteNotes.Name = "pnlIncompleteNotes"
        Me.pnlIncompleteNotes.Size = New System.Drawing.Size(419, 32)
        Me.pnlIncompleteNotes.TabIndex = 57
        Me.pnlIncompleteNotes.ZPanelType = 1
        '
        'rbProvider
        '
        Me.rbProvider.BackColor = System.Drawing.Color.Transparent
        Me.rbProvider.Location = New System.Drawing.Point(278, 8)
        Me.rbProvider.Name = "rbProvider"
        Me.rbProvider.Size = New System.Drawing.Size(127, 24)
        Me.rbProvider.TabIndex = 18
        Me.rbProvider.Text = "Provider"
        Me.rbProvider.UseVisualStyleBackColor = False
        Me.rbProvider.ZCheckedColor = 0
        Me.rbProvider.ZColumnName = "tolerated"
        Me.rbProvider.ZControlId = 0
        Me.rbProvider.ZDatabaseValue = Nothing
        Me.rbProvider.ZFamily = 0
        Me.rbProvider.ZIsKey = False
        Me.rbProvider.ZSaveValue = Nothing
        Me.rbProvider.ZTableName = Nothing
        '
        'rbPatName
        '
        Me.rbPatName.BackColor = System.Drawing.Color.Transparent
        Me.rbPatName.Location = New System.Drawing.Point(134, 8)
        Me.rbPatName.Name = "rbPatName"
        Me.rbPatName.Size = New System.Drawing.Size(127, 24)
        Me.rbPatName.TabIndex = 17
        Me.rbPatName.Text = "Patient Name"
        Me.rbPatName.UseVisualStyleBackColor = False
        Me.rbPatName.ZCheckedColor = 0
        Me.rbPatName.ZColumnName = "tolerated"
        Me.rbPatName.ZControlId = 0
        Me.rbPatName.ZDatabaseValue = Nothing
        Me.rbPatName.ZFamily = 0
        Me.rbPatName.ZIsKey = False
        Me.rbPatName.ZSaveValue = Nothing
        Me.rbPatName.ZTableName = Nothing
        '
        'rbVisitDate
        '
        Me.rbVisitDate.BackColor = System.Drawing.Color.Transparent
        Me.rbVisitDate.Location = New System.Drawing.Point(8, 8)
        Me.rbVisitDate.Name = "rbVisitDate"
        Me.rbVisitDate.Size = New System.Drawing.Size(111, 24)
        Me.rbVisitDate.TabIndex = 16
        Me.rbVisitDate.Text = "Visit Time"
        Me.rbVisitDate.UseVisualStyleBackColor = False
        Me.rbVisitDate.ZCheckedColor = 0
        Me.rbVisitDate.ZColumnName = ""
        Me.rbVisitDate.ZControlId = 0
        Me.rbVisitDate.ZDatabaseValue = Nothing
        Me.rbVisitDate.ZFamily = 1
        Me.rbVisitDate.ZIsKey = False
        Me.rbVisitDate.ZSaveValue = Nothing
        Me.rbVisitDate.ZTableName = Nothing
        '
        'pbRemove
        '
        Me.pbRemove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbRemove.Location = New System.Drawing.Point(8, 344)
        Me.pbRemove.Name = "pbRemove"
        Me.pbRemove.Size = New System.Drawing.Size(64, 64)
        Me.pbRemove.TabIndex = 4
        Me.pbRemove.Text = "Remove"
        '
        'pbGoToNote
        '
        Me.pbGoToNote.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbGoToNote.Location = New System.Drawing.Point(8, 248)
        Me.pbGoToNote.Name = "pbGoToNote"
        Me.pbGoToNote.Size = New System.Drawing.Size(64, 64)
        Me.pbGoToNote.TabIndex = 5
        Me.pbGoToNote.Text = "Go To Note"
        '
        'cmbProvider
        '
        Me.cmbProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProvider.Location = New System.Drawing.Point(673, 62)
        Me.cmbProvider.Name = "cmbProvider"
        Me.cmbProvider.Size = New System.Drawing.Size(184, 26)
        Me.cmbProvider.TabIndex = 59
        Me.cmbProvider.ZColumnName = ""
        Me.cmbProvider.ZComboBoxId = 5
        Me.cmbProvider.ZControlId = 0
        Me.cmbProvider.ZDataType = "Number"
        Me.cmbProvider.ZIsKey = False
        Me.cmbProvider.ZTableName = Nothing
        '
        'SwLabel13
        '
        Me.SwLabel13.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel13.Location = New System.Drawing.Point(605, 62)
        Me.SwLabel13.Name = "SwLabel13"
        Me.SwLabel13.Size = New System.Drawing.Size(73, 24)
        Me.SwLabel13.TabIndex = 58
        Me.SwLabel13.Text = "Provider:"
        Me.SwLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tUpdateTimer
        '
        Me.tUpdateTimer.Enabled = True
        '
        'CurrentPatients
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 17)
        Me.ClientSize = New System.Drawing.Size(866, 520)
        Me.Controls.Add(Me.cmbProvider)
        Me.Controls.Add(Me.SwLabel13)
        Me.Controls.Add(Me.pnlIncompleteNotes)
        Me.Controls.Add(Me.fgIncompleteNotes)
        Me.Controls.Add(Me.pnlSortForCheckedIn)
        Me.Controls.Add(Me.SwLabel2)
        Me.Controls.Add(Me.rbCheckedIn)
        Me.Controls.Add(Me.fgCurrentPatients)
        Me.Controls.Add(Me.rbIncompleteNotes)
        Me.Name = "CurrentPatients"
        Me.Text = "CurrentPatients"
        Me.Controls.SetChildIndex(Me.rbIncompleteNotes, 0)
        Me.Controls.SetChildIndex(Me.fgCurrentPatients, 0)
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.rbCheckedIn, 0)
        Me.Controls.SetChildIndex(Me.SwLabel2, 0)
        Me.Controls.SetChildIndex(Me.pnlSortForCheckedIn, 0)
        Me.Controls.SetChildIndex(Me.fgIncompleteNotes, 0)
        Me.Controls.SetChildIndex(Me.pnlIncompleteNotes, 0)
        Me.Controls.SetChildIndex(Me.SwLabel13, 0)
        Me.Controls.SetChildIndex(Me.cmbProvider, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgCurrentPatients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSortForCheckedIn.ResumeLayout(False)
        CType(Me.fgIncompleteNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIncompleteNotes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelect As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents rbIncompleteNotes As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbCheckedIn As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents SwLabel2 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents rbSortTimeIn As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbSortPatientName As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents pnlSortForCheckedIn As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents fgIncompleteNotes As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlIncompleteNotes As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents rbPatName As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbVisitDate As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents rbProvider As Melralin.Solutions.swWindowControls.swRadioButton
    Friend WithEvents pbRemove As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents cmbProvider As Melralin.Solutions.swWindowControls.swComboBox
    Friend WithEvents SwLabel13 As Melralin.Solutions.swWindowControls.swLabel
    Friend WithEvents tUpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents pbGoToNote As Melralin.Solutions.swWindowControls.swButtonGeneric
End Class
