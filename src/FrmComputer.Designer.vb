<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmComputer
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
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
        Me.btnAddCollection = New DevComponents.DotNetBar.ButtonX()
        Me.btnReRunAdvert = New DevComponents.DotNetBar.ButtonX()
        Me.btnRebuild = New DevComponents.DotNetBar.ButtonX()
        Me.lvSCCM = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.Collection = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CollectionID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtOutput = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.SuspendLayout()
        '
        'btnAddCollection
        '
        Me.btnAddCollection.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAddCollection.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnAddCollection.Location = New System.Drawing.Point(12, 12)
        Me.btnAddCollection.Name = "btnAddCollection"
        Me.btnAddCollection.Size = New System.Drawing.Size(120, 23)
        Me.btnAddCollection.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnAddCollection.TabIndex = 0
        Me.btnAddCollection.Text = "Add to Collection"
        '
        'btnReRunAdvert
        '
        Me.btnReRunAdvert.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnReRunAdvert.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnReRunAdvert.Location = New System.Drawing.Point(138, 12)
        Me.btnReRunAdvert.Name = "btnReRunAdvert"
        Me.btnReRunAdvert.Size = New System.Drawing.Size(120, 23)
        Me.btnReRunAdvert.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnReRunAdvert.TabIndex = 1
        Me.btnReRunAdvert.Text = "Re-run Advert"
        '
        'btnRebuild
        '
        Me.btnRebuild.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRebuild.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnRebuild.Location = New System.Drawing.Point(264, 12)
        Me.btnRebuild.Name = "btnRebuild"
        Me.btnRebuild.Size = New System.Drawing.Size(120, 23)
        Me.btnRebuild.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnRebuild.TabIndex = 2
        Me.btnRebuild.Text = "Rebuild"
        '
        'lvSCCM
        '
        Me.lvSCCM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSCCM.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Collection, Me.CollectionID})
        Me.lvSCCM.FullRowSelect = True
        Me.lvSCCM.GridLines = True
        Me.lvSCCM.Location = New System.Drawing.Point(12, 41)
        Me.lvSCCM.Name = "lvSCCM"
        Me.lvSCCM.Size = New System.Drawing.Size(560, 160)
        Me.lvSCCM.TabIndex = 3
        Me.lvSCCM.UseCompatibleStateImageBehavior = False
        Me.lvSCCM.View = System.Windows.Forms.View.Details
        '
        'Collection
        '
        Me.Collection.Text = "SCCM Collection"
        Me.Collection.Width = 380
        '
        'CollectionID
        '
        Me.CollectionID.Text = "CollectionID"
        Me.CollectionID.Width = 150
        '
        'txtOutput
        '
        Me.txtOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutput.Location = New System.Drawing.Point(12, 207)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.Size = New System.Drawing.Size(560, 182)
        Me.txtOutput.TabIndex = 4
        '
        'FrmComputer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 401)
        Me.Controls.Add(Me.txtOutput)
        Me.Controls.Add(Me.lvSCCM)
        Me.Controls.Add(Me.btnRebuild)
        Me.Controls.Add(Me.btnReRunAdvert)
        Me.Controls.Add(Me.btnAddCollection)
        Me.DoubleBuffered = True
        Me.Name = "FrmComputer"
        Me.Text = "Computer"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAddCollection As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnReRunAdvert As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnRebuild As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lvSCCM As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents Collection As System.Windows.Forms.ColumnHeader
    Friend WithEvents CollectionID As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtOutput As DevComponents.DotNetBar.Controls.RichTextBoxEx
End Class
