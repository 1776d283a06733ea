Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDealer As System.Windows.Forms.TextBox
    Friend WithEvents txtShowroom As System.Windows.Forms.TextBox
    Friend WithEvents txtlocation As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents BrowserFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents ExportContext As System.Windows.Forms.ContextMenu
    Friend WithEvents ExportNotify As System.Windows.Forms.NotifyIcon
    Friend WithEvents ExportServiceController As System.ServiceProcess.ServiceController
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Startmenu As System.Windows.Forms.MenuItem
    Friend WithEvents Stopmenu As System.Windows.Forms.MenuItem
    Friend WithEvents Openmenu As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDealer = New System.Windows.Forms.TextBox
        Me.txtShowroom = New System.Windows.Forms.TextBox
        Me.txtlocation = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblmsg = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.BrowserFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.ExportContext = New System.Windows.Forms.ContextMenu
        Me.ExportNotify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ExportServiceController = New System.ServiceProcess.ServiceController
        Me.Startmenu = New System.Windows.Forms.MenuItem
        Me.Stopmenu = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Openmenu = New System.Windows.Forms.MenuItem
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(200, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Set Export Information"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Dealer ID :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(128, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Showroom ID :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(128, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Location :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDealer
        '
        Me.txtDealer.Location = New System.Drawing.Point(248, 88)
        Me.txtDealer.Name = "txtDealer"
        Me.txtDealer.TabIndex = 4
        Me.txtDealer.Text = ""
        '
        'txtShowroom
        '
        Me.txtShowroom.Location = New System.Drawing.Point(248, 128)
        Me.txtShowroom.Name = "txtShowroom"
        Me.txtShowroom.TabIndex = 5
        Me.txtShowroom.Text = ""
        '
        'txtlocation
        '
        Me.txtlocation.Location = New System.Drawing.Point(248, 168)
        Me.txtlocation.Name = "txtlocation"
        Me.txtlocation.Size = New System.Drawing.Size(216, 20)
        Me.txtlocation.TabIndex = 6
        Me.txtlocation.Text = ""
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(488, 168)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.TabIndex = 7
        Me.btnBrowse.Text = "Browse"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblmsg)
        Me.GroupBox1.Controls.Add(Me.btnOk)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnBrowse)
        Me.GroupBox1.Controls.Add(Me.txtDealer)
        Me.GroupBox1.Controls.Add(Me.txtShowroom)
        Me.GroupBox1.Controls.Add(Me.txtlocation)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 248)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'lblmsg
        '
        Me.lblmsg.ForeColor = System.Drawing.Color.Red
        Me.lblmsg.Location = New System.Drawing.Point(200, 56)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(224, 16)
        Me.lblmsg.TabIndex = 9
        Me.lblmsg.Text = "Data Stored Successfully"
        Me.lblmsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblmsg.Visible = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(248, 208)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "OK"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider.ContainerControl = Me
        '
        'ExportContext
        '
        Me.ExportContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Startmenu, Me.Stopmenu, Me.MenuItem3, Me.Openmenu})
        '
        'ExportNotify
        '
        Me.ExportNotify.ContextMenu = Me.ExportContext
        Me.ExportNotify.Icon = CType(resources.GetObject("ExportNotify.Icon"), System.Drawing.Icon)
        Me.ExportNotify.Text = "obreNor Customer Export Service"
        Me.ExportNotify.Visible = True
        '
        'Startmenu
        '
        Me.Startmenu.Index = 0
        Me.Startmenu.Text = "Start obreNor Customer Export Service"
        '
        'Stopmenu
        '
        Me.Stopmenu.Index = 1
        Me.Stopmenu.Text = "Stop obreNor Customer Export Service"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'Openmenu
        '
        Me.Openmenu.DefaultItem = True
        Me.Openmenu.Index = 3
        Me.Openmenu.Text = "Open Export To POS "
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(640, 253)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.Text = "Export To POS"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
