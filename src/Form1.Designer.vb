<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.picTitleBlock = New System.Windows.Forms.PictureBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDrawn = New System.Windows.Forms.TextBox()
        Me.txtChecked = New System.Windows.Forms.TextBox()
        Me.txtMFG = New System.Windows.Forms.TextBox()
        Me.txtApproved = New System.Windows.Forms.TextBox()
        Me.calSelectDate = New System.Windows.Forms.MonthCalendar()
        Me.txtDrawnDate = New System.Windows.Forms.TextBox()
        Me.txtCheckedDate = New System.Windows.Forms.TextBox()
        Me.txtMFGDate = New System.Windows.Forms.TextBox()
        Me.txtApprovedDate = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtRevNumber = New System.Windows.Forms.TextBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        CType(Me.picTitleBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitleBlock
        '
        Me.picTitleBlock.Image = CType(resources.GetObject("picTitleBlock.Image"), System.Drawing.Image)
        Me.picTitleBlock.Location = New System.Drawing.Point(12, 12)
        Me.picTitleBlock.Name = "picTitleBlock"
        Me.picTitleBlock.Size = New System.Drawing.Size(831, 269)
        Me.picTitleBlock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTitleBlock.TabIndex = 0
        Me.picTitleBlock.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(768, 287)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(687, 287)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDrawn
        '
        Me.txtDrawn.Location = New System.Drawing.Point(19, 29)
        Me.txtDrawn.Name = "txtDrawn"
        Me.txtDrawn.Size = New System.Drawing.Size(175, 20)
        Me.txtDrawn.TabIndex = 3
        '
        'txtChecked
        '
        Me.txtChecked.Location = New System.Drawing.Point(19, 69)
        Me.txtChecked.Name = "txtChecked"
        Me.txtChecked.Size = New System.Drawing.Size(175, 20)
        Me.txtChecked.TabIndex = 3
        '
        'txtMFG
        '
        Me.txtMFG.Location = New System.Drawing.Point(19, 150)
        Me.txtMFG.Name = "txtMFG"
        Me.txtMFG.Size = New System.Drawing.Size(175, 20)
        Me.txtMFG.TabIndex = 3
        '
        'txtApproved
        '
        Me.txtApproved.Location = New System.Drawing.Point(19, 190)
        Me.txtApproved.Name = "txtApproved"
        Me.txtApproved.Size = New System.Drawing.Size(175, 20)
        Me.txtApproved.TabIndex = 3
        '
        'calSelectDate
        '
        Me.calSelectDate.Location = New System.Drawing.Point(140, 37)
        Me.calSelectDate.MaxSelectionCount = 1
        Me.calSelectDate.Name = "calSelectDate"
        Me.calSelectDate.TabIndex = 4
        Me.calSelectDate.Visible = False
        '
        'txtDrawnDate
        '
        Me.txtDrawnDate.Location = New System.Drawing.Point(207, 29)
        Me.txtDrawnDate.Name = "txtDrawnDate"
        Me.txtDrawnDate.ReadOnly = True
        Me.txtDrawnDate.Size = New System.Drawing.Size(92, 20)
        Me.txtDrawnDate.TabIndex = 5
        '
        'txtCheckedDate
        '
        Me.txtCheckedDate.Location = New System.Drawing.Point(207, 69)
        Me.txtCheckedDate.Name = "txtCheckedDate"
        Me.txtCheckedDate.ReadOnly = True
        Me.txtCheckedDate.Size = New System.Drawing.Size(92, 20)
        Me.txtCheckedDate.TabIndex = 5
        '
        'txtMFGDate
        '
        Me.txtMFGDate.Location = New System.Drawing.Point(207, 150)
        Me.txtMFGDate.Name = "txtMFGDate"
        Me.txtMFGDate.ReadOnly = True
        Me.txtMFGDate.Size = New System.Drawing.Size(92, 20)
        Me.txtMFGDate.TabIndex = 5
        '
        'txtApprovedDate
        '
        Me.txtApprovedDate.Location = New System.Drawing.Point(207, 190)
        Me.txtApprovedDate.Name = "txtApprovedDate"
        Me.txtApprovedDate.ReadOnly = True
        Me.txtApprovedDate.Size = New System.Drawing.Size(92, 20)
        Me.txtApprovedDate.TabIndex = 5
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(325, 33)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(496, 20)
        Me.txtCompany.TabIndex = 3
        Me.txtCompany.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(325, 110)
        Me.txtTitle.Multiline = True
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(496, 68)
        Me.txtTitle.TabIndex = 3
        '
        'txtRevNumber
        '
        Me.txtRevNumber.Location = New System.Drawing.Point(795, 225)
        Me.txtRevNumber.Name = "txtRevNumber"
        Me.txtRevNumber.Size = New System.Drawing.Size(37, 20)
        Me.txtRevNumber.TabIndex = 5
        '
        'txtPartNumber
        '
        Me.txtPartNumber.Location = New System.Drawing.Point(475, 225)
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.Size = New System.Drawing.Size(300, 20)
        Me.txtPartNumber.TabIndex = 3
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 321)
        Me.Controls.Add(Me.calSelectDate)
        Me.Controls.Add(Me.txtApprovedDate)
        Me.Controls.Add(Me.txtMFGDate)
        Me.Controls.Add(Me.txtCheckedDate)
        Me.Controls.Add(Me.txtRevNumber)
        Me.Controls.Add(Me.txtDrawnDate)
        Me.Controls.Add(Me.txtApproved)
        Me.Controls.Add(Me.txtMFG)
        Me.Controls.Add(Me.txtChecked)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.txtPartNumber)
        Me.Controls.Add(Me.txtDrawn)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.picTitleBlock)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Title Block"
        CType(Me.picTitleBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents picTitleBlock As PictureBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents txtDrawn As TextBox
    Friend WithEvents txtChecked As TextBox
    Friend WithEvents txtMFG As TextBox
    Friend WithEvents txtApproved As TextBox
    Friend WithEvents calSelectDate As MonthCalendar
    Friend WithEvents txtDrawnDate As TextBox
    Friend WithEvents txtCheckedDate As TextBox
    Friend WithEvents txtMFGDate As TextBox
    Friend WithEvents txtApprovedDate As TextBox
    Friend WithEvents txtCompany As TextBox
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents txtRevNumber As TextBox
    Friend WithEvents txtPartNumber As TextBox
End Class
