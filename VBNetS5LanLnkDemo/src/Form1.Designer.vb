<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.label1 = New System.Windows.Forms.Label()
        Me.IPAddress = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnRdB = New System.Windows.Forms.Button()
        Me.btnRdW = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.cbDataArea = New System.Windows.Forms.ComboBox()
        Me.acceptButtonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.autoScrollDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.autoSizeDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.autoSizeModeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.autoValidateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.backColorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.formBorderStyleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cancelButtonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.controlBoxDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.helpButtonDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.iconDataGridViewImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.isMdiContainerDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.keyPreviewDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.locationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maximumSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mainMenuStripDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.minimumSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maximizeBoxDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.minimizeBoxDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.opacityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rightToLeftLayoutDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.showInTaskbarDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.showIconDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.sizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sizeGripStyleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.startPositionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.textDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topMostDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.transparencyKeyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.windowStateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.autoScrollMarginDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.autoScrollMinSizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.accessibleDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.accessibleNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.accessibleRoleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.allowDropDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.anchorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.backgroundImageDataGridViewImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.backgroundImageLayoutDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.causesValidationDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.contextMenuStripDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cursorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataBindingsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dockDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.enabledDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fontDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.foreColorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rightToLeftDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tagDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.useWaitCursorDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.visibleDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.paddingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imeModeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.label4 = New System.Windows.Forms.Label()
        Me.Status = New System.Windows.Forms.TextBox()
        Me.DBNr = New System.Windows.Forms.TextBox()
        Me.Port = New System.Windows.Forms.TextBox()
        Me.Start = New System.Windows.Forms.TextBox()
        Me.Count = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.listData = New System.Windows.Forms.ListView()
        Me.colAddr = New System.Windows.Forms.ColumnHeader()
        Me.colDecVal = New System.Windows.Forms.ColumnHeader()
        Me.colHexVal = New System.Windows.Forms.ColumnHeader()
        Me.colAscVal = New System.Windows.Forms.ColumnHeader()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.helpProvider = New System.Windows.Forms.HelpProvider()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnRdReal = New System.Windows.Forms.Button()
        Me.btnRdDW = New System.Windows.Forms.Button()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(7, 19)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(140, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "IP-Adresse/PLC-IP-Address:"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IPAddress
        '
        Me.IPAddress.Location = New System.Drawing.Point(153, 16)
        Me.IPAddress.Name = "IPAddress"
        Me.IPAddress.Size = New System.Drawing.Size(110, 20)
        Me.IPAddress.TabIndex = 0
        Me.IPAddress.Text = "192.168.0.88"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(293, 21)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(29, 13)
        Me.label2.TabIndex = 2
        Me.label2.Text = "Port:"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(382, 10)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(194, 24)
        Me.btnOpen.TabIndex = 6
        Me.btnOpen.Text = "&Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Enabled = False
        Me.btnClose.Location = New System.Drawing.Point(382, 39)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(194, 24)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRdB
        '
        Me.btnRdB.Enabled = False
        Me.btnRdB.Location = New System.Drawing.Point(382, 69)
        Me.btnRdB.Name = "btnRdB"
        Me.btnRdB.Size = New System.Drawing.Size(194, 24)
        Me.btnRdB.TabIndex = 8
        Me.btnRdB.Text = "Rd&B 8 (byte, 8 Bit)"
        Me.btnRdB.UseVisualStyleBackColor = True
        '
        'btnRdW
        '
        Me.btnRdW.Enabled = False
        Me.btnRdW.Location = New System.Drawing.Point(382, 99)
        Me.btnRdW.Name = "btnRdW"
        Me.btnRdW.Size = New System.Drawing.Size(194, 24)
        Me.btnRdW.TabIndex = 9
        Me.btnRdW.Text = "Rd&W (word, 16 Bit)"
        Me.btnRdW.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(382, 355)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(194, 24)
        Me.btnEnd.TabIndex = 10
        Me.btnEnd.Text = "Ende /End"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(7, 67)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(71, 26)
        Me.label3.TabIndex = 10
        Me.label3.Text = "Datenbereich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "data area" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cbDataArea
        '
        Me.cbDataArea.FormattingEnabled = True
        Me.cbDataArea.Items.AddRange(New Object() {"Eingang / Input", "Ausgang / Output", "Merker / Flags", "DB / DB", "DX / DX", "Timer", "Zähler / Counter"})
        Me.cbDataArea.Location = New System.Drawing.Point(10, 100)
        Me.cbDataArea.Name = "cbDataArea"
        Me.cbDataArea.Size = New System.Drawing.Size(132, 21)
        Me.cbDataArea.TabIndex = 2
        '
        'acceptButtonDataGridViewTextBoxColumn
        '
        Me.acceptButtonDataGridViewTextBoxColumn.DataPropertyName = "AcceptButton"
        Me.acceptButtonDataGridViewTextBoxColumn.HeaderText = "AcceptButton"
        Me.acceptButtonDataGridViewTextBoxColumn.Name = "acceptButtonDataGridViewTextBoxColumn"
        '
        'autoScrollDataGridViewCheckBoxColumn
        '
        Me.autoScrollDataGridViewCheckBoxColumn.DataPropertyName = "AutoScroll"
        Me.autoScrollDataGridViewCheckBoxColumn.HeaderText = "AutoScroll"
        Me.autoScrollDataGridViewCheckBoxColumn.Name = "autoScrollDataGridViewCheckBoxColumn"
        '
        'autoSizeDataGridViewCheckBoxColumn
        '
        Me.autoSizeDataGridViewCheckBoxColumn.DataPropertyName = "AutoSize"
        Me.autoSizeDataGridViewCheckBoxColumn.HeaderText = "AutoSize"
        Me.autoSizeDataGridViewCheckBoxColumn.Name = "autoSizeDataGridViewCheckBoxColumn"
        '
        'autoSizeModeDataGridViewTextBoxColumn
        '
        Me.autoSizeModeDataGridViewTextBoxColumn.DataPropertyName = "AutoSizeMode"
        Me.autoSizeModeDataGridViewTextBoxColumn.HeaderText = "AutoSizeMode"
        Me.autoSizeModeDataGridViewTextBoxColumn.Name = "autoSizeModeDataGridViewTextBoxColumn"
        '
        'autoValidateDataGridViewTextBoxColumn
        '
        Me.autoValidateDataGridViewTextBoxColumn.DataPropertyName = "AutoValidate"
        Me.autoValidateDataGridViewTextBoxColumn.HeaderText = "AutoValidate"
        Me.autoValidateDataGridViewTextBoxColumn.Name = "autoValidateDataGridViewTextBoxColumn"
        '
        'backColorDataGridViewTextBoxColumn
        '
        Me.backColorDataGridViewTextBoxColumn.DataPropertyName = "BackColor"
        Me.backColorDataGridViewTextBoxColumn.HeaderText = "BackColor"
        Me.backColorDataGridViewTextBoxColumn.Name = "backColorDataGridViewTextBoxColumn"
        '
        'formBorderStyleDataGridViewTextBoxColumn
        '
        Me.formBorderStyleDataGridViewTextBoxColumn.DataPropertyName = "FormBorderStyle"
        Me.formBorderStyleDataGridViewTextBoxColumn.HeaderText = "FormBorderStyle"
        Me.formBorderStyleDataGridViewTextBoxColumn.Name = "formBorderStyleDataGridViewTextBoxColumn"
        '
        'cancelButtonDataGridViewTextBoxColumn
        '
        Me.cancelButtonDataGridViewTextBoxColumn.DataPropertyName = "CancelButton"
        Me.cancelButtonDataGridViewTextBoxColumn.HeaderText = "CancelButton"
        Me.cancelButtonDataGridViewTextBoxColumn.Name = "cancelButtonDataGridViewTextBoxColumn"
        '
        'controlBoxDataGridViewCheckBoxColumn
        '
        Me.controlBoxDataGridViewCheckBoxColumn.DataPropertyName = "ControlBox"
        Me.controlBoxDataGridViewCheckBoxColumn.HeaderText = "ControlBox"
        Me.controlBoxDataGridViewCheckBoxColumn.Name = "controlBoxDataGridViewCheckBoxColumn"
        '
        'helpButtonDataGridViewCheckBoxColumn
        '
        Me.helpButtonDataGridViewCheckBoxColumn.DataPropertyName = "HelpButton"
        Me.helpButtonDataGridViewCheckBoxColumn.HeaderText = "HelpButton"
        Me.helpButtonDataGridViewCheckBoxColumn.Name = "helpButtonDataGridViewCheckBoxColumn"
        '
        'iconDataGridViewImageColumn
        '
        Me.iconDataGridViewImageColumn.DataPropertyName = "Icon"
        Me.iconDataGridViewImageColumn.HeaderText = "Icon"
        Me.iconDataGridViewImageColumn.Name = "iconDataGridViewImageColumn"
        '
        'isMdiContainerDataGridViewCheckBoxColumn
        '
        Me.isMdiContainerDataGridViewCheckBoxColumn.DataPropertyName = "IsMdiContainer"
        Me.isMdiContainerDataGridViewCheckBoxColumn.HeaderText = "IsMdiContainer"
        Me.isMdiContainerDataGridViewCheckBoxColumn.Name = "isMdiContainerDataGridViewCheckBoxColumn"
        '
        'keyPreviewDataGridViewCheckBoxColumn
        '
        Me.keyPreviewDataGridViewCheckBoxColumn.DataPropertyName = "KeyPreview"
        Me.keyPreviewDataGridViewCheckBoxColumn.HeaderText = "KeyPreview"
        Me.keyPreviewDataGridViewCheckBoxColumn.Name = "keyPreviewDataGridViewCheckBoxColumn"
        '
        'locationDataGridViewTextBoxColumn
        '
        Me.locationDataGridViewTextBoxColumn.DataPropertyName = "Location"
        Me.locationDataGridViewTextBoxColumn.HeaderText = "Location"
        Me.locationDataGridViewTextBoxColumn.Name = "locationDataGridViewTextBoxColumn"
        '
        'maximumSizeDataGridViewTextBoxColumn
        '
        Me.maximumSizeDataGridViewTextBoxColumn.DataPropertyName = "MaximumSize"
        Me.maximumSizeDataGridViewTextBoxColumn.HeaderText = "MaximumSize"
        Me.maximumSizeDataGridViewTextBoxColumn.Name = "maximumSizeDataGridViewTextBoxColumn"
        '
        'mainMenuStripDataGridViewTextBoxColumn
        '
        Me.mainMenuStripDataGridViewTextBoxColumn.DataPropertyName = "MainMenuStrip"
        Me.mainMenuStripDataGridViewTextBoxColumn.HeaderText = "MainMenuStrip"
        Me.mainMenuStripDataGridViewTextBoxColumn.Name = "mainMenuStripDataGridViewTextBoxColumn"
        '
        'minimumSizeDataGridViewTextBoxColumn
        '
        Me.minimumSizeDataGridViewTextBoxColumn.DataPropertyName = "MinimumSize"
        Me.minimumSizeDataGridViewTextBoxColumn.HeaderText = "MinimumSize"
        Me.minimumSizeDataGridViewTextBoxColumn.Name = "minimumSizeDataGridViewTextBoxColumn"
        '
        'maximizeBoxDataGridViewCheckBoxColumn
        '
        Me.maximizeBoxDataGridViewCheckBoxColumn.DataPropertyName = "MaximizeBox"
        Me.maximizeBoxDataGridViewCheckBoxColumn.HeaderText = "MaximizeBox"
        Me.maximizeBoxDataGridViewCheckBoxColumn.Name = "maximizeBoxDataGridViewCheckBoxColumn"
        '
        'minimizeBoxDataGridViewCheckBoxColumn
        '
        Me.minimizeBoxDataGridViewCheckBoxColumn.DataPropertyName = "MinimizeBox"
        Me.minimizeBoxDataGridViewCheckBoxColumn.HeaderText = "MinimizeBox"
        Me.minimizeBoxDataGridViewCheckBoxColumn.Name = "minimizeBoxDataGridViewCheckBoxColumn"
        '
        'opacityDataGridViewTextBoxColumn
        '
        Me.opacityDataGridViewTextBoxColumn.DataPropertyName = "Opacity"
        Me.opacityDataGridViewTextBoxColumn.HeaderText = "Opacity"
        Me.opacityDataGridViewTextBoxColumn.Name = "opacityDataGridViewTextBoxColumn"
        '
        'rightToLeftLayoutDataGridViewCheckBoxColumn
        '
        Me.rightToLeftLayoutDataGridViewCheckBoxColumn.DataPropertyName = "RightToLeftLayout"
        Me.rightToLeftLayoutDataGridViewCheckBoxColumn.HeaderText = "RightToLeftLayout"
        Me.rightToLeftLayoutDataGridViewCheckBoxColumn.Name = "rightToLeftLayoutDataGridViewCheckBoxColumn"
        '
        'showInTaskbarDataGridViewCheckBoxColumn
        '
        Me.showInTaskbarDataGridViewCheckBoxColumn.DataPropertyName = "ShowInTaskbar"
        Me.showInTaskbarDataGridViewCheckBoxColumn.HeaderText = "ShowInTaskbar"
        Me.showInTaskbarDataGridViewCheckBoxColumn.Name = "showInTaskbarDataGridViewCheckBoxColumn"
        '
        'showIconDataGridViewCheckBoxColumn
        '
        Me.showIconDataGridViewCheckBoxColumn.DataPropertyName = "ShowIcon"
        Me.showIconDataGridViewCheckBoxColumn.HeaderText = "ShowIcon"
        Me.showIconDataGridViewCheckBoxColumn.Name = "showIconDataGridViewCheckBoxColumn"
        '
        'sizeDataGridViewTextBoxColumn
        '
        Me.sizeDataGridViewTextBoxColumn.DataPropertyName = "Size"
        Me.sizeDataGridViewTextBoxColumn.HeaderText = "Size"
        Me.sizeDataGridViewTextBoxColumn.Name = "sizeDataGridViewTextBoxColumn"
        '
        'sizeGripStyleDataGridViewTextBoxColumn
        '
        Me.sizeGripStyleDataGridViewTextBoxColumn.DataPropertyName = "SizeGripStyle"
        Me.sizeGripStyleDataGridViewTextBoxColumn.HeaderText = "SizeGripStyle"
        Me.sizeGripStyleDataGridViewTextBoxColumn.Name = "sizeGripStyleDataGridViewTextBoxColumn"
        '
        'startPositionDataGridViewTextBoxColumn
        '
        Me.startPositionDataGridViewTextBoxColumn.DataPropertyName = "StartPosition"
        Me.startPositionDataGridViewTextBoxColumn.HeaderText = "StartPosition"
        Me.startPositionDataGridViewTextBoxColumn.Name = "startPositionDataGridViewTextBoxColumn"
        '
        'textDataGridViewTextBoxColumn
        '
        Me.textDataGridViewTextBoxColumn.DataPropertyName = "Text"
        Me.textDataGridViewTextBoxColumn.HeaderText = "Text"
        Me.textDataGridViewTextBoxColumn.Name = "textDataGridViewTextBoxColumn"
        '
        'topMostDataGridViewCheckBoxColumn
        '
        Me.topMostDataGridViewCheckBoxColumn.DataPropertyName = "TopMost"
        Me.topMostDataGridViewCheckBoxColumn.HeaderText = "TopMost"
        Me.topMostDataGridViewCheckBoxColumn.Name = "topMostDataGridViewCheckBoxColumn"
        '
        'transparencyKeyDataGridViewTextBoxColumn
        '
        Me.transparencyKeyDataGridViewTextBoxColumn.DataPropertyName = "TransparencyKey"
        Me.transparencyKeyDataGridViewTextBoxColumn.HeaderText = "TransparencyKey"
        Me.transparencyKeyDataGridViewTextBoxColumn.Name = "transparencyKeyDataGridViewTextBoxColumn"
        '
        'windowStateDataGridViewTextBoxColumn
        '
        Me.windowStateDataGridViewTextBoxColumn.DataPropertyName = "WindowState"
        Me.windowStateDataGridViewTextBoxColumn.HeaderText = "WindowState"
        Me.windowStateDataGridViewTextBoxColumn.Name = "windowStateDataGridViewTextBoxColumn"
        '
        'autoScrollMarginDataGridViewTextBoxColumn
        '
        Me.autoScrollMarginDataGridViewTextBoxColumn.DataPropertyName = "AutoScrollMargin"
        Me.autoScrollMarginDataGridViewTextBoxColumn.HeaderText = "AutoScrollMargin"
        Me.autoScrollMarginDataGridViewTextBoxColumn.Name = "autoScrollMarginDataGridViewTextBoxColumn"
        '
        'autoScrollMinSizeDataGridViewTextBoxColumn
        '
        Me.autoScrollMinSizeDataGridViewTextBoxColumn.DataPropertyName = "AutoScrollMinSize"
        Me.autoScrollMinSizeDataGridViewTextBoxColumn.HeaderText = "AutoScrollMinSize"
        Me.autoScrollMinSizeDataGridViewTextBoxColumn.Name = "autoScrollMinSizeDataGridViewTextBoxColumn"
        '
        'accessibleDescriptionDataGridViewTextBoxColumn
        '
        Me.accessibleDescriptionDataGridViewTextBoxColumn.DataPropertyName = "AccessibleDescription"
        Me.accessibleDescriptionDataGridViewTextBoxColumn.HeaderText = "AccessibleDescription"
        Me.accessibleDescriptionDataGridViewTextBoxColumn.Name = "accessibleDescriptionDataGridViewTextBoxColumn"
        '
        'accessibleNameDataGridViewTextBoxColumn
        '
        Me.accessibleNameDataGridViewTextBoxColumn.DataPropertyName = "AccessibleName"
        Me.accessibleNameDataGridViewTextBoxColumn.HeaderText = "AccessibleName"
        Me.accessibleNameDataGridViewTextBoxColumn.Name = "accessibleNameDataGridViewTextBoxColumn"
        '
        'accessibleRoleDataGridViewTextBoxColumn
        '
        Me.accessibleRoleDataGridViewTextBoxColumn.DataPropertyName = "AccessibleRole"
        Me.accessibleRoleDataGridViewTextBoxColumn.HeaderText = "AccessibleRole"
        Me.accessibleRoleDataGridViewTextBoxColumn.Name = "accessibleRoleDataGridViewTextBoxColumn"
        '
        'allowDropDataGridViewCheckBoxColumn
        '
        Me.allowDropDataGridViewCheckBoxColumn.DataPropertyName = "AllowDrop"
        Me.allowDropDataGridViewCheckBoxColumn.HeaderText = "AllowDrop"
        Me.allowDropDataGridViewCheckBoxColumn.Name = "allowDropDataGridViewCheckBoxColumn"
        '
        'anchorDataGridViewTextBoxColumn
        '
        Me.anchorDataGridViewTextBoxColumn.DataPropertyName = "Anchor"
        Me.anchorDataGridViewTextBoxColumn.HeaderText = "Anchor"
        Me.anchorDataGridViewTextBoxColumn.Name = "anchorDataGridViewTextBoxColumn"
        '
        'backgroundImageDataGridViewImageColumn
        '
        Me.backgroundImageDataGridViewImageColumn.DataPropertyName = "BackgroundImage"
        Me.backgroundImageDataGridViewImageColumn.HeaderText = "BackgroundImage"
        Me.backgroundImageDataGridViewImageColumn.Name = "backgroundImageDataGridViewImageColumn"
        '
        'backgroundImageLayoutDataGridViewTextBoxColumn
        '
        Me.backgroundImageLayoutDataGridViewTextBoxColumn.DataPropertyName = "BackgroundImageLayout"
        Me.backgroundImageLayoutDataGridViewTextBoxColumn.HeaderText = "BackgroundImageLayout"
        Me.backgroundImageLayoutDataGridViewTextBoxColumn.Name = "backgroundImageLayoutDataGridViewTextBoxColumn"
        '
        'causesValidationDataGridViewCheckBoxColumn
        '
        Me.causesValidationDataGridViewCheckBoxColumn.DataPropertyName = "CausesValidation"
        Me.causesValidationDataGridViewCheckBoxColumn.HeaderText = "CausesValidation"
        Me.causesValidationDataGridViewCheckBoxColumn.Name = "causesValidationDataGridViewCheckBoxColumn"
        '
        'contextMenuStripDataGridViewTextBoxColumn
        '
        Me.contextMenuStripDataGridViewTextBoxColumn.DataPropertyName = "ContextMenuStrip"
        Me.contextMenuStripDataGridViewTextBoxColumn.HeaderText = "ContextMenuStrip"
        Me.contextMenuStripDataGridViewTextBoxColumn.Name = "contextMenuStripDataGridViewTextBoxColumn"
        '
        'cursorDataGridViewTextBoxColumn
        '
        Me.cursorDataGridViewTextBoxColumn.DataPropertyName = "Cursor"
        Me.cursorDataGridViewTextBoxColumn.HeaderText = "Cursor"
        Me.cursorDataGridViewTextBoxColumn.Name = "cursorDataGridViewTextBoxColumn"
        '
        'dataBindingsDataGridViewTextBoxColumn
        '
        Me.dataBindingsDataGridViewTextBoxColumn.DataPropertyName = "DataBindings"
        Me.dataBindingsDataGridViewTextBoxColumn.HeaderText = "DataBindings"
        Me.dataBindingsDataGridViewTextBoxColumn.Name = "dataBindingsDataGridViewTextBoxColumn"
        Me.dataBindingsDataGridViewTextBoxColumn.ReadOnly = True
        '
        'dockDataGridViewTextBoxColumn
        '
        Me.dockDataGridViewTextBoxColumn.DataPropertyName = "Dock"
        Me.dockDataGridViewTextBoxColumn.HeaderText = "Dock"
        Me.dockDataGridViewTextBoxColumn.Name = "dockDataGridViewTextBoxColumn"
        '
        'enabledDataGridViewCheckBoxColumn
        '
        Me.enabledDataGridViewCheckBoxColumn.DataPropertyName = "Enabled"
        Me.enabledDataGridViewCheckBoxColumn.HeaderText = "Enabled"
        Me.enabledDataGridViewCheckBoxColumn.Name = "enabledDataGridViewCheckBoxColumn"
        '
        'fontDataGridViewTextBoxColumn
        '
        Me.fontDataGridViewTextBoxColumn.DataPropertyName = "Font"
        Me.fontDataGridViewTextBoxColumn.HeaderText = "Font"
        Me.fontDataGridViewTextBoxColumn.Name = "fontDataGridViewTextBoxColumn"
        '
        'foreColorDataGridViewTextBoxColumn
        '
        Me.foreColorDataGridViewTextBoxColumn.DataPropertyName = "ForeColor"
        Me.foreColorDataGridViewTextBoxColumn.HeaderText = "ForeColor"
        Me.foreColorDataGridViewTextBoxColumn.Name = "foreColorDataGridViewTextBoxColumn"
        '
        'rightToLeftDataGridViewTextBoxColumn
        '
        Me.rightToLeftDataGridViewTextBoxColumn.DataPropertyName = "RightToLeft"
        Me.rightToLeftDataGridViewTextBoxColumn.HeaderText = "RightToLeft"
        Me.rightToLeftDataGridViewTextBoxColumn.Name = "rightToLeftDataGridViewTextBoxColumn"
        '
        'tagDataGridViewTextBoxColumn
        '
        Me.tagDataGridViewTextBoxColumn.DataPropertyName = "Tag"
        Me.tagDataGridViewTextBoxColumn.HeaderText = "Tag"
        Me.tagDataGridViewTextBoxColumn.Name = "tagDataGridViewTextBoxColumn"
        '
        'useWaitCursorDataGridViewCheckBoxColumn
        '
        Me.useWaitCursorDataGridViewCheckBoxColumn.DataPropertyName = "UseWaitCursor"
        Me.useWaitCursorDataGridViewCheckBoxColumn.HeaderText = "UseWaitCursor"
        Me.useWaitCursorDataGridViewCheckBoxColumn.Name = "useWaitCursorDataGridViewCheckBoxColumn"
        '
        'visibleDataGridViewCheckBoxColumn
        '
        Me.visibleDataGridViewCheckBoxColumn.DataPropertyName = "Visible"
        Me.visibleDataGridViewCheckBoxColumn.HeaderText = "Visible"
        Me.visibleDataGridViewCheckBoxColumn.Name = "visibleDataGridViewCheckBoxColumn"
        '
        'paddingDataGridViewTextBoxColumn
        '
        Me.paddingDataGridViewTextBoxColumn.DataPropertyName = "Padding"
        Me.paddingDataGridViewTextBoxColumn.HeaderText = "Padding"
        Me.paddingDataGridViewTextBoxColumn.Name = "paddingDataGridViewTextBoxColumn"
        '
        'imeModeDataGridViewTextBoxColumn
        '
        Me.imeModeDataGridViewTextBoxColumn.DataPropertyName = "ImeMode"
        Me.imeModeDataGridViewTextBoxColumn.HeaderText = "ImeMode"
        Me.imeModeDataGridViewTextBoxColumn.Name = "imeModeDataGridViewTextBoxColumn"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(7, 382)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(40, 13)
        Me.label4.TabIndex = 13
        Me.label4.Text = "Status:"
        '
        'Status
        '
        Me.Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.Location = New System.Drawing.Point(10, 398)
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Size = New System.Drawing.Size(564, 20)
        Me.Status.TabIndex = 14
        '
        'DBNr
        '
        Me.DBNr.AutoCompleteCustomSource.AddRange(New String() {"1234567890"})
        Me.DBNr.Location = New System.Drawing.Point(182, 101)
        Me.DBNr.MaxLength = 3
        Me.DBNr.Name = "DBNr"
        Me.DBNr.Size = New System.Drawing.Size(42, 20)
        Me.DBNr.TabIndex = 3
        Me.DBNr.Text = "1"
        '
        'Port
        '
        Me.Port.AutoCompleteCustomSource.AddRange(New String() {"1234567890"})
        Me.Port.Location = New System.Drawing.Point(328, 17)
        Me.Port.MaxLength = 5
        Me.Port.Name = "Port"
        Me.Port.Size = New System.Drawing.Size(42, 20)
        Me.Port.TabIndex = 1
        Me.Port.Text = "2002"
        '
        'Start
        '
        Me.Start.AutoCompleteCustomSource.AddRange(New String() {"1234567890"})
        Me.Start.Location = New System.Drawing.Point(254, 101)
        Me.Start.MaxLength = 3
        Me.Start.Name = "Start"
        Me.Start.Size = New System.Drawing.Size(42, 20)
        Me.Start.TabIndex = 4
        Me.Start.Text = "0"
        '
        'Count
        '
        Me.Count.AutoCompleteCustomSource.AddRange(New String() {"1234567890"})
        Me.Count.Location = New System.Drawing.Point(331, 101)
        Me.Count.MaxLength = 4
        Me.Count.Name = "Count"
        Me.Count.Size = New System.Drawing.Size(42, 20)
        Me.Count.TabIndex = 5
        Me.Count.Text = "1"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(179, 72)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(39, 26)
        Me.label5.TabIndex = 19
        Me.label5.Text = "DBNr:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DBNo:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(251, 72)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(47, 26)
        Me.label6.TabIndex = 20
        Me.label6.Text = "Start ab:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "start at"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(328, 72)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(42, 26)
        Me.label7.TabIndex = 21
        Me.label7.Text = "Anzahl:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "count:"
        '
        'listData
        '
        Me.listData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAddr, Me.colDecVal, Me.colHexVal, Me.colAscVal})
        Me.listData.Location = New System.Drawing.Point(10, 129)
        Me.listData.MultiSelect = False
        Me.listData.Name = "listData"
        Me.listData.Size = New System.Drawing.Size(363, 250)
        Me.listData.TabIndex = 22
        Me.listData.UseCompatibleStateImageBehavior = False
        Me.listData.View = System.Windows.Forms.View.Details
        '
        'colAddr
        '
        Me.colAddr.Tag = ""
        Me.colAddr.Width = 90
        '
        'colDecVal
        '
        Me.colDecVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colDecVal.Width = 110
        '
        'colHexVal
        '
        Me.colHexVal.Width = 96
        '
        'colAscVal
        '
        Me.colAscVal.Width = 239
        '
        'Logo
        '
        Me.Logo.Location = New System.Drawing.Point(382, 200)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(192, 100)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logo.TabIndex = 23
        Me.Logo.TabStop = False
        '
        'helpProvider
        '
        Me.helpProvider.HelpNamespace = "I:\\x\\pro\\s5lanlnk\\.NETFiles\\Help\\S5LanLnk.chm"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(382, 306)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnHelp.Size = New System.Drawing.Size(194, 24)
        Me.btnHelp.TabIndex = 24
        Me.btnHelp.Text = "[F1] Hilfe / Help "
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnRdReal
        '
        Me.btnRdReal.Enabled = False
        Me.btnRdReal.Location = New System.Drawing.Point(382, 161)
        Me.btnRdReal.Name = "btnRdReal"
        Me.btnRdReal.Size = New System.Drawing.Size(194, 24)
        Me.btnRdReal.TabIndex = 25
        Me.btnRdReal.Text = "Rd&Real (real, 32 Bit)"
        Me.btnRdReal.UseVisualStyleBackColor = True
        '
        'btnRdDW
        '
        Me.btnRdDW.Enabled = False
        Me.btnRdDW.Location = New System.Drawing.Point(382, 129)
        Me.btnRdDW.Name = "btnRdDW"
        Me.btnRdDW.Size = New System.Drawing.Size(194, 24)
        Me.btnRdDW.TabIndex = 26
        Me.btnRdDW.Text = "Rd&DW (dword, 32 Bit)"
        Me.btnRdDW.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 477)
        Me.Controls.Add(Me.btnRdDW)
        Me.Controls.Add(Me.btnRdReal)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Logo)
        Me.Controls.Add(Me.listData)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.Count)
        Me.Controls.Add(Me.Start)
        Me.Controls.Add(Me.Port)
        Me.Controls.Add(Me.DBNr)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.cbDataArea)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnRdW)
        Me.Controls.Add(Me.btnRdB)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.IPAddress)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Name = "Form1"
        Me.helpProvider.SetShowHelp(Me, True)
        Me.Text = "S5-LAN-Demo (VB.Net)"
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents IPAddress As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents btnOpen As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents btnRdB As System.Windows.Forms.Button
    Private WithEvents btnRdW As System.Windows.Forms.Button
    Private WithEvents btnEnd As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents cbDataArea As System.Windows.Forms.ComboBox
    Private WithEvents acceptButtonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents autoScrollDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents autoSizeDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents autoSizeModeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents autoValidateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents backColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents formBorderStyleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents cancelButtonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents controlBoxDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents helpButtonDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents iconDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Private WithEvents isMdiContainerDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents keyPreviewDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents locationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents maximumSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents mainMenuStripDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents minimumSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents maximizeBoxDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents minimizeBoxDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents opacityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents rightToLeftLayoutDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents showInTaskbarDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents showIconDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents sizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents sizeGripStyleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents startPositionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents textDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents topMostDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents transparencyKeyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents windowStateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents autoScrollMarginDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents autoScrollMinSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents accessibleDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents accessibleNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents accessibleRoleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents allowDropDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents anchorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents backgroundImageDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Private WithEvents backgroundImageLayoutDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents causesValidationDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents contextMenuStripDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents cursorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dataBindingsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents dockDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents enabledDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents fontDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents foreColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents rightToLeftDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents tagDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents useWaitCursorDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents visibleDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents paddingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents imeModeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents Status As System.Windows.Forms.TextBox
    Private WithEvents DBNr As System.Windows.Forms.TextBox
    Private WithEvents Port As System.Windows.Forms.TextBox
    Private WithEvents Start As System.Windows.Forms.TextBox
    Private WithEvents Count As System.Windows.Forms.TextBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents listData As System.Windows.Forms.ListView
    Private WithEvents colAddr As System.Windows.Forms.ColumnHeader
    Private WithEvents colDecVal As System.Windows.Forms.ColumnHeader
    Private WithEvents colHexVal As System.Windows.Forms.ColumnHeader
    Private WithEvents colAscVal As System.Windows.Forms.ColumnHeader
    Private WithEvents Logo As System.Windows.Forms.PictureBox
    Private WithEvents helpProvider As System.Windows.Forms.HelpProvider
    Private WithEvents btnHelp As System.Windows.Forms.Button
    Private WithEvents btnRdReal As System.Windows.Forms.Button
    Private WithEvents btnRdDW As System.Windows.Forms.Button
End Class
