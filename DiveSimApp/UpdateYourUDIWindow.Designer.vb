<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateYourUDIWindow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureUpdateYourUDIPanel As System.Windows.Forms.PictureBox
    Friend WithEvents btnYourUDIUsers As System.Windows.Forms.PictureBox
    Friend WithEvents btnYourUDIMessages As System.Windows.Forms.PictureBox
    Friend WithEvents imagesYourUDIUsersBtn As System.Windows.Forms.ImageList
    Friend WithEvents imagesYourUDIMessagesBtn As System.Windows.Forms.ImageList
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UpdateYourUDIWindow))
        Me.PictureUpdateYourUDIPanel = New System.Windows.Forms.PictureBox
        Me.imagesYourUDIUsersBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.btnYourUDIUsers = New System.Windows.Forms.PictureBox
        Me.btnYourUDIMessages = New System.Windows.Forms.PictureBox
        Me.imagesYourUDIMessagesBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.itsUpdateUsersWindow = New UpdateUsersWindow
        Me.itsUpdateMessagesWindow = New UpdateMessagesWindow
        Me.SuspendLayout()
        '
        'PictureUpdateYourUDIPanel
        '
        Me.PictureUpdateYourUDIPanel.Image = CType(resources.GetObject("PictureUpdateYourUDIPanel.Image"), System.Drawing.Image)
        Me.PictureUpdateYourUDIPanel.Location = New System.Drawing.Point(0, 0)
        Me.PictureUpdateYourUDIPanel.Name = "PictureUpdateYourUDIPanel"
        Me.PictureUpdateYourUDIPanel.Size = New System.Drawing.Size(802, 513)
        Me.PictureUpdateYourUDIPanel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureUpdateYourUDIPanel.TabIndex = 0
        Me.PictureUpdateYourUDIPanel.TabStop = False
        '
        'imagesYourUDIUsersBtn
        '
        Me.imagesYourUDIUsersBtn.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imagesYourUDIUsersBtn.ImageSize = New System.Drawing.Size(118, 28)
        Me.imagesYourUDIUsersBtn.ImageStream = CType(resources.GetObject("imagesYourUDIUsersBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesYourUDIUsersBtn.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnYourUDIUsers
        '
        Me.btnYourUDIUsers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnYourUDIUsers.Image = CType(resources.GetObject("btnYourUDIUsers.Image"), System.Drawing.Image)
        Me.btnYourUDIUsers.Location = New System.Drawing.Point(23, 51)
        Me.btnYourUDIUsers.Name = "btnYourUDIUsers"
        Me.btnYourUDIUsers.Size = New System.Drawing.Size(118, 28)
        Me.btnYourUDIUsers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnYourUDIUsers.TabIndex = 7
        Me.btnYourUDIUsers.TabStop = False
        '
        'btnYourUDIMessages
        '
        Me.btnYourUDIMessages.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnYourUDIMessages.Image = CType(resources.GetObject("btnYourUDIMessages.Image"), System.Drawing.Image)
        Me.btnYourUDIMessages.Location = New System.Drawing.Point(142, 51)
        Me.btnYourUDIMessages.Name = "btnYourUDIMessages"
        Me.btnYourUDIMessages.Size = New System.Drawing.Size(148, 28)
        Me.btnYourUDIMessages.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnYourUDIMessages.TabIndex = 8
        Me.btnYourUDIMessages.TabStop = False
        '
        'imagesYourUDIMessagesBtn
        '
        Me.imagesYourUDIMessagesBtn.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imagesYourUDIMessagesBtn.ImageSize = New System.Drawing.Size(148, 28)
        Me.imagesYourUDIMessagesBtn.ImageStream = CType(resources.GetObject("imagesYourUDIMessagesBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesYourUDIMessagesBtn.TransparentColor = System.Drawing.Color.Transparent
        '
        'itsUpdateUsersWindow
        '
        Me.itsUpdateUsersWindow.Location = New System.Drawing.Point(360, 136)
        Me.itsUpdateUsersWindow.Name = "itsUpdateUsersWindow"
        Me.itsUpdateUsersWindow.Size = New System.Drawing.Size(754, 409)
        Me.itsUpdateUsersWindow.TabIndex = 9
        Me.itsUpdateUsersWindow.Visible = False
        '
        'itsUpdateMessagesWindow
        '
        Me.itsUpdateMessagesWindow.Location = New System.Drawing.Point(488, 176)
        Me.itsUpdateMessagesWindow.Name = "itsUpdateMessagesWindow"
        Me.itsUpdateMessagesWindow.Size = New System.Drawing.Size(754, 409)
        Me.itsUpdateMessagesWindow.TabIndex = 10
        Me.itsUpdateMessagesWindow.Visible = False
        '
        'UpdateYourUDIWindow
        '
        Me.Controls.Add(Me.itsUpdateMessagesWindow)
        Me.Controls.Add(Me.itsUpdateUsersWindow)
        Me.Controls.Add(Me.btnYourUDIMessages)
        Me.Controls.Add(Me.btnYourUDIUsers)
        Me.Controls.Add(Me.PictureUpdateYourUDIPanel)
        Me.Name = "UpdateYourUDIWindow"
        Me.Size = New System.Drawing.Size(802, 513)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents itsUpdateUsersWindow As UpdateUsersWindow
    Friend WithEvents itsUpdateMessagesWindow As UpdateMessagesWindow
End Class
