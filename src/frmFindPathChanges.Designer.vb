<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindPathChanges
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindPathChanges))
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.lblPathesToBeChecked = New System.Windows.Forms.Label()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdAddPath = New System.Windows.Forms.Button()
        Me.txtPathCheckingFile = New System.Windows.Forms.TextBox()
        Me.lblPathCheckingFile = New System.Windows.Forms.Label()
        Me.txtPathes = New System.Windows.Forms.TextBox()
        Me.lblChangesFound = New System.Windows.Forms.Label()
        Me.lblTemplCreated = New System.Windows.Forms.Label()
        Me.txtTemplCreated = New System.Windows.Forms.TextBox()
        Me.cmdOpenFoundChanges = New System.Windows.Forms.Button()
        Me.txtTemplatePath = New System.Windows.Forms.TextBox()
        Me.lblFilePath = New System.Windows.Forms.Label()
        Me.cmdTemplatePath = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtEmailAddr = New System.Windows.Forms.TextBox()
        Me.lblEmailAddr = New System.Windows.Forms.Label()
        Me.lblEmailSubject = New System.Windows.Forms.Label()
        Me.txtEmailSubject = New System.Windows.Forms.TextBox()
        Me.grbProcessPriority = New System.Windows.Forms.GroupBox()
        Me.optLow = New System.Windows.Forms.RadioButton()
        Me.optNormal = New System.Windows.Forms.RadioButton()
        Me.optHigh = New System.Windows.Forms.RadioButton()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdLanguage = New System.Windows.Forms.Button()
        Me.chkCreateTempl = New System.Windows.Forms.CheckBox()
        Me.chkCRC = New System.Windows.Forms.CheckBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lblCopyRight = New System.Windows.Forms.Label()
        Me.picHourglass2 = New System.Windows.Forms.PictureBox()
        Me.picHourglass1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdSaveAsTemplate = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.grbProcessPriority.SuspendLayout()
        CType(Me.picHourglass2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHourglass1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(214, 16)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(146, 20)
        Me.txtFilter.TabIndex = 11
        Me.txtFilter.Text = "*.*"
        '
        'lblPathesToBeChecked
        '
        Me.lblPathesToBeChecked.AutoSize = True
        Me.lblPathesToBeChecked.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPathesToBeChecked.Location = New System.Drawing.Point(9, 16)
        Me.lblPathesToBeChecked.Name = "lblPathesToBeChecked"
        Me.lblPathesToBeChecked.Size = New System.Drawing.Size(149, 16)
        Me.lblPathesToBeChecked.TabIndex = 1
        Me.lblPathesToBeChecked.Text = "Paths to be checked"
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(176, 19)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(32, 13)
        Me.lblFilter.TabIndex = 2
        Me.lblFilter.Text = "Filter:"
        '
        'cmdLoad
        '
        Me.cmdLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoad.Location = New System.Drawing.Point(378, 12)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(91, 23)
        Me.cmdLoad.TabIndex = 1
        Me.cmdLoad.Text = "Load"
        Me.cmdLoad.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(475, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(91, 23)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdAddPath
        '
        Me.cmdAddPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddPath.Location = New System.Drawing.Point(576, 12)
        Me.cmdAddPath.Name = "cmdAddPath"
        Me.cmdAddPath.Size = New System.Drawing.Size(91, 23)
        Me.cmdAddPath.TabIndex = 3
        Me.cmdAddPath.Text = "Add Path"
        Me.cmdAddPath.UseVisualStyleBackColor = True
        '
        'txtPathCheckingFile
        '
        Me.txtPathCheckingFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPathCheckingFile.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtPathCheckingFile.Location = New System.Drawing.Point(145, 50)
        Me.txtPathCheckingFile.Name = "txtPathCheckingFile"
        Me.txtPathCheckingFile.ReadOnly = True
        Me.txtPathCheckingFile.Size = New System.Drawing.Size(522, 20)
        Me.txtPathCheckingFile.TabIndex = 12
        '
        'lblPathCheckingFile
        '
        Me.lblPathCheckingFile.AutoSize = True
        Me.lblPathCheckingFile.Location = New System.Drawing.Point(18, 53)
        Me.lblPathCheckingFile.Name = "lblPathCheckingFile"
        Me.lblPathCheckingFile.Size = New System.Drawing.Size(96, 13)
        Me.lblPathCheckingFile.TabIndex = 5
        Me.lblPathCheckingFile.Text = "Path Checking File"
        '
        'txtPathes
        '
        Me.txtPathes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPathes.Location = New System.Drawing.Point(3, 3)
        Me.txtPathes.Multiline = True
        Me.txtPathes.Name = "txtPathes"
        Me.txtPathes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPathes.Size = New System.Drawing.Size(649, 104)
        Me.txtPathes.TabIndex = 0
        Me.txtPathes.WordWrap = False
        '
        'lblChangesFound
        '
        Me.lblChangesFound.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblChangesFound.AutoSize = True
        Me.lblChangesFound.Location = New System.Drawing.Point(3, 20)
        Me.lblChangesFound.Name = "lblChangesFound"
        Me.lblChangesFound.Size = New System.Drawing.Size(79, 13)
        Me.lblChangesFound.TabIndex = 7
        Me.lblChangesFound.Text = "Changes found"
        '
        'lblTemplCreated
        '
        Me.lblTemplCreated.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblTemplCreated.AutoSize = True
        Me.lblTemplCreated.Location = New System.Drawing.Point(184, 10)
        Me.lblTemplCreated.Name = "lblTemplCreated"
        Me.lblTemplCreated.Size = New System.Drawing.Size(90, 13)
        Me.lblTemplCreated.TabIndex = 7
        Me.lblTemplCreated.Text = "Template created"
        '
        'txtTemplCreated
        '
        Me.txtTemplCreated.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTemplCreated.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtTemplCreated.Location = New System.Drawing.Point(280, 6)
        Me.txtTemplCreated.Name = "txtTemplCreated"
        Me.txtTemplCreated.ReadOnly = True
        Me.txtTemplCreated.Size = New System.Drawing.Size(116, 20)
        Me.txtTemplCreated.TabIndex = 8
        '
        'cmdOpenFoundChanges
        '
        Me.cmdOpenFoundChanges.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdOpenFoundChanges.Location = New System.Drawing.Point(472, 4)
        Me.cmdOpenFoundChanges.Name = "cmdOpenFoundChanges"
        Me.cmdOpenFoundChanges.Size = New System.Drawing.Size(174, 24)
        Me.cmdOpenFoundChanges.TabIndex = 0
        Me.cmdOpenFoundChanges.Text = "Open found Changes"
        Me.cmdOpenFoundChanges.UseVisualStyleBackColor = True
        '
        'txtTemplatePath
        '
        Me.txtTemplatePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemplatePath.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtTemplatePath.Location = New System.Drawing.Point(83, 3)
        Me.txtTemplatePath.Name = "txtTemplatePath"
        Me.txtTemplatePath.ReadOnly = True
        Me.txtTemplatePath.Size = New System.Drawing.Size(523, 20)
        Me.txtTemplatePath.TabIndex = 4
        '
        'lblFilePath
        '
        Me.lblFilePath.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Location = New System.Drawing.Point(3, 6)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(48, 13)
        Me.lblFilePath.TabIndex = 10
        Me.lblFilePath.Text = "File Path"
        '
        'cmdTemplatePath
        '
        Me.cmdTemplatePath.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdTemplatePath.Location = New System.Drawing.Point(612, 3)
        Me.cmdTemplatePath.Name = "cmdTemplatePath"
        Me.cmdTemplatePath.Size = New System.Drawing.Size(34, 19)
        Me.cmdTemplatePath.TabIndex = 0
        Me.cmdTemplatePath.Text = "..."
        Me.cmdTemplatePath.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 655.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtPathes, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtResult, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 76)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.45267!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(655, 394)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 188.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 184.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmdOpenFoundChanges, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtTemplCreated, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblChangesFound, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTemplCreated, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 113)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(649, 33)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'txtResult
        '
        Me.txtResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResult.Location = New System.Drawing.Point(3, 152)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResult.Size = New System.Drawing.Size(649, 104)
        Me.txtResult.TabIndex = 2
        Me.txtResult.WordWrap = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtStatus, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblStatus, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 328)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(649, 63)
        Me.TableLayoutPanel4.TabIndex = 10
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtStatus.Location = New System.Drawing.Point(83, 3)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(563, 57)
        Me.txtStatus.TabIndex = 0
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(3, 25)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Status"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.txtTemplatePath, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblFilePath, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdTemplatePath, 2, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 262)
        Me.TableLayoutPanel3.MinimumSize = New System.Drawing.Size(0, 25)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(649, 25)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 251.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.txtEmailAddr, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblEmailAddr, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblEmailSubject, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtEmailSubject, 3, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 294)
        Me.TableLayoutPanel5.MinimumSize = New System.Drawing.Size(0, 25)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(649, 25)
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'txtEmailAddr
        '
        Me.txtEmailAddr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmailAddr.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmailAddr.Location = New System.Drawing.Point(83, 3)
        Me.txtEmailAddr.Name = "txtEmailAddr"
        Me.txtEmailAddr.Size = New System.Drawing.Size(229, 20)
        Me.txtEmailAddr.TabIndex = 4
        '
        'lblEmailAddr
        '
        Me.lblEmailAddr.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmailAddr.AutoSize = True
        Me.lblEmailAddr.Location = New System.Drawing.Point(3, 6)
        Me.lblEmailAddr.Name = "lblEmailAddr"
        Me.lblEmailAddr.Size = New System.Drawing.Size(64, 13)
        Me.lblEmailAddr.TabIndex = 10
        Me.lblEmailAddr.Text = "E-Mail Addr."
        '
        'lblEmailSubject
        '
        Me.lblEmailSubject.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmailSubject.AutoSize = True
        Me.lblEmailSubject.Location = New System.Drawing.Point(318, 6)
        Me.lblEmailSubject.Name = "lblEmailSubject"
        Me.lblEmailSubject.Size = New System.Drawing.Size(75, 13)
        Me.lblEmailSubject.TabIndex = 10
        Me.lblEmailSubject.Text = "E-Mail Subject"
        '
        'txtEmailSubject
        '
        Me.txtEmailSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmailSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmailSubject.Location = New System.Drawing.Point(401, 3)
        Me.txtEmailSubject.Name = "txtEmailSubject"
        Me.txtEmailSubject.Size = New System.Drawing.Size(245, 20)
        Me.txtEmailSubject.TabIndex = 4
        '
        'grbProcessPriority
        '
        Me.grbProcessPriority.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grbProcessPriority.Controls.Add(Me.optLow)
        Me.grbProcessPriority.Controls.Add(Me.optNormal)
        Me.grbProcessPriority.Controls.Add(Me.optHigh)
        Me.grbProcessPriority.Location = New System.Drawing.Point(14, 476)
        Me.grbProcessPriority.Name = "grbProcessPriority"
        Me.grbProcessPriority.Size = New System.Drawing.Size(248, 43)
        Me.grbProcessPriority.TabIndex = 8
        Me.grbProcessPriority.TabStop = False
        Me.grbProcessPriority.Text = "Process Priority"
        '
        'optLow
        '
        Me.optLow.AutoSize = True
        Me.optLow.Location = New System.Drawing.Point(165, 20)
        Me.optLow.Name = "optLow"
        Me.optLow.Size = New System.Drawing.Size(45, 17)
        Me.optLow.TabIndex = 2
        Me.optLow.TabStop = True
        Me.optLow.Text = "Low"
        Me.optLow.UseVisualStyleBackColor = True
        '
        'optNormal
        '
        Me.optNormal.AutoSize = True
        Me.optNormal.Location = New System.Drawing.Point(80, 19)
        Me.optNormal.Name = "optNormal"
        Me.optNormal.Size = New System.Drawing.Size(58, 17)
        Me.optNormal.TabIndex = 1
        Me.optNormal.TabStop = True
        Me.optNormal.Text = "Normal"
        Me.optNormal.UseVisualStyleBackColor = True
        '
        'optHigh
        '
        Me.optHigh.AutoSize = True
        Me.optHigh.Location = New System.Drawing.Point(7, 20)
        Me.optHigh.Name = "optHigh"
        Me.optHigh.Size = New System.Drawing.Size(47, 17)
        Me.optHigh.TabIndex = 0
        Me.optHigh.TabStop = True
        Me.optHigh.Text = "High"
        Me.optHigh.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(19, 530)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(66, 23)
        Me.cmdHelp.TabIndex = 6
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdLanguage
        '
        Me.cmdLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLanguage.Location = New System.Drawing.Point(91, 530)
        Me.cmdLanguage.Name = "cmdLanguage"
        Me.cmdLanguage.Size = New System.Drawing.Size(171, 23)
        Me.cmdLanguage.TabIndex = 7
        Me.cmdLanguage.Text = "Language / Sprache / Options"
        Me.cmdLanguage.UseVisualStyleBackColor = True
        '
        'chkCreateTempl
        '
        Me.chkCreateTempl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCreateTempl.AutoSize = True
        Me.chkCreateTempl.Location = New System.Drawing.Point(343, 480)
        Me.chkCreateTempl.Name = "chkCreateTempl"
        Me.chkCreateTempl.Size = New System.Drawing.Size(135, 17)
        Me.chkCreateTempl.TabIndex = 9
        Me.chkCreateTempl.Text = "Create new Temmplate"
        Me.chkCreateTempl.UseVisualStyleBackColor = True
        '
        'chkCRC
        '
        Me.chkCRC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCRC.AutoSize = True
        Me.chkCRC.Location = New System.Drawing.Point(524, 482)
        Me.chkCRC.Name = "chkCRC"
        Me.chkCRC.Size = New System.Drawing.Size(117, 17)
        Me.chkCRC.TabIndex = 10
        Me.chkCRC.Text = "Using CRC (slower)"
        Me.chkCRC.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(351, 530)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(97, 23)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(454, 530)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Stop"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Location = New System.Drawing.Point(570, 530)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(97, 23)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCopyRight.AutoSize = True
        Me.lblCopyRight.Location = New System.Drawing.Point(506, 506)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(154, 13)
        Me.lblCopyRight.TabIndex = 18
        Me.lblCopyRight.Text = "C 2010 - 2011 Example Software Ltd."
        '
        'picHourglass2
        '
        Me.picHourglass2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.picHourglass2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHourglass2.Image = Global.FindPathChanges.My.Resources.Resources.s60_2
        Me.picHourglass2.Location = New System.Drawing.Point(279, 486)
        Me.picHourglass2.Name = "picHourglass2"
        Me.picHourglass2.Size = New System.Drawing.Size(46, 64)
        Me.picHourglass2.TabIndex = 15
        Me.picHourglass2.TabStop = False
        '
        'picHourglass1
        '
        Me.picHourglass1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.picHourglass1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHourglass1.Image = Global.FindPathChanges.My.Resources.Resources.s60
        Me.picHourglass1.Location = New System.Drawing.Point(279, 486)
        Me.picHourglass1.Name = "picHourglass1"
        Me.picHourglass1.Size = New System.Drawing.Size(46, 64)
        Me.picHourglass1.TabIndex = 15
        Me.picHourglass1.TabStop = False
        '
        'Timer1
        '
        '
        'cmdSaveAsTemplate
        '
        Me.cmdSaveAsTemplate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveAsTemplate.Enabled = False
        Me.cmdSaveAsTemplate.Location = New System.Drawing.Point(351, 503)
        Me.cmdSaveAsTemplate.Name = "cmdSaveAsTemplate"
        Me.cmdSaveAsTemplate.Size = New System.Drawing.Size(135, 23)
        Me.cmdSaveAsTemplate.TabIndex = 19
        Me.cmdSaveAsTemplate.Text = "Save as Template"
        Me.cmdSaveAsTemplate.UseVisualStyleBackColor = True
        '
        'frmFindPathChanges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(679, 562)
        Me.Controls.Add(Me.cmdSaveAsTemplate)
        Me.Controls.Add(Me.picHourglass1)
        Me.Controls.Add(Me.lblCopyRight)
        Me.Controls.Add(Me.chkCRC)
        Me.Controls.Add(Me.chkCreateTempl)
        Me.Controls.Add(Me.picHourglass2)
        Me.Controls.Add(Me.cmdLanguage)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.grbProcessPriority)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lblPathCheckingFile)
        Me.Controls.Add(Me.txtPathCheckingFile)
        Me.Controls.Add(Me.cmdAddPath)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.lblFilter)
        Me.Controls.Add(Me.lblPathesToBeChecked)
        Me.Controls.Add(Me.txtFilter)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(695, 500)
        Me.Name = "frmFindPathChanges"
        Me.Text = "Find Path Changes"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.grbProcessPriority.ResumeLayout(False)
        Me.grbProcessPriority.PerformLayout()
        CType(Me.picHourglass2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHourglass1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents lblPathesToBeChecked As System.Windows.Forms.Label
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdAddPath As System.Windows.Forms.Button
    Friend WithEvents txtPathCheckingFile As System.Windows.Forms.TextBox
    Friend WithEvents lblPathCheckingFile As System.Windows.Forms.Label
    Friend WithEvents txtPathes As System.Windows.Forms.TextBox
    Friend WithEvents lblChangesFound As System.Windows.Forms.Label
    Friend WithEvents lblTemplCreated As System.Windows.Forms.Label
    Friend WithEvents txtTemplCreated As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpenFoundChanges As System.Windows.Forms.Button
    Friend WithEvents txtTemplatePath As System.Windows.Forms.TextBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents cmdTemplatePath As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents grbProcessPriority As System.Windows.Forms.GroupBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdLanguage As System.Windows.Forms.Button
    Friend WithEvents picHourglass1 As System.Windows.Forms.PictureBox
    Friend WithEvents optLow As System.Windows.Forms.RadioButton
    Friend WithEvents optNormal As System.Windows.Forms.RadioButton
    Friend WithEvents optHigh As System.Windows.Forms.RadioButton
    Friend WithEvents chkCreateTempl As System.Windows.Forms.CheckBox
    Friend WithEvents chkCRC As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents picHourglass2 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdSaveAsTemplate As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtEmailAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddr As System.Windows.Forms.Label
    Friend WithEvents lblEmailSubject As System.Windows.Forms.Label
    Friend WithEvents txtEmailSubject As System.Windows.Forms.TextBox

End Class
