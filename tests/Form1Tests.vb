''' <summary>
''' Exercises Form1 by clicking its buttons and tray menu items, then checking its boxes, error
''' texts, menu marks and the files it writes. The export service's state lives in a file under the
''' base directory's services folder, the same file ServiceController reads and writes, so each
''' service test first sets that file through ShowForm and afterwards reads it back. Dialogs that
''' Form1 opens are answered by the timer from CloseNextDialog, which records their caption in
''' closedCaption for the asserts. A refused start or stop is produced by holding the state file
''' open for reading only, so ServiceController's write fails.
''' </summary>
Public Class Form1Tests

    Private Const ServiceName As String = "obreNor Customer Export Service"

    Private Shared ReadOnly Property ServiceFile() As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "services", ServiceName)
        End Get
    End Property

    ' Installs the export service in the given state (Nothing: not installed), then shows Form1
    ' so that its Load runs.
    Private Shared Function ShowForm(ByVal state As String) As Form1
        ' A no-op when the folder already exists.
        Directory.CreateDirectory(Path.GetDirectoryName(ServiceFile))
        ' File.Delete does not throw for a missing file, so Nothing always leaves the service
        ' uninstalled, and Status then throws.
        If state Is Nothing Then File.Delete(ServiceFile) Else File.WriteAllText(ServiceFile, state)
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartBuildsTheWindowWithItsTrayIconAndMenu()
        Using form As New Form1
            Assert.Equal("Export To POS", form.Text)
            Assert.NotNull(form.ExportNotify.Icon)
            ' The Open item must be the fourth entry, at index 3, of the tray icon's menu.
            Assert.Same(form.Openmenu, form.ExportNotify.ContextMenu.MenuItems(3))
        End Using
    End Sub

    <Fact>
    Public Sub OkStoresTheThreeValuesAndEmptiesTheBoxes()
        Dim fileName As String = Path.Combine(Application.StartupPath, "ETPOS_Info.xml")
        ' Deleting first makes row 0 come from this click alone.
        File.Delete(fileName)
        Using form As Form1 = ShowForm("Stopped")
            form.txtDealer.Text = "12"
            form.txtShowroom.Text = "3"
            form.txtlocation.Text = "/tmp"
            form.btnOk.PerformClick()

            Dim stored As New DataSet
            stored.ReadXml(fileName)
            Dim row As DataRow = stored.Tables(0).Rows(0)
            Assert.Equal(New Object() {"12", "3", "/tmp"}, row.ItemArray)
            Assert.True(form.lblmsg.Visible)
            ' The joined text is empty only when all three boxes were cleared.
            Assert.Equal("", form.txtDealer.Text & form.txtShowroom.Text & form.txtlocation.Text)
        End Using
        File.Delete(fileName)
    End Sub

    <Fact>
    Public Sub OkMarksOnlyTheBoxesThatFailNow()
        Using form As Form1 = ShowForm("Stopped")
            ' With all three boxes empty, each gets its own "enter" message.
            form.btnOk.PerformClick()
            Assert.Equal("Please enter valid Dealer ID", form.ErrorProvider.GetError(form.txtDealer))
            Assert.Equal("Please enter valid Showroom ID", form.ErrorProvider.GetError(form.txtShowroom))
            Assert.Equal("Please provide the valid location.", form.ErrorProvider.GetError(form.txtlocation))
            Assert.False(form.lblmsg.Visible)

            form.txtDealer.Text = "12x"
            form.txtShowroom.Text = "3"
            form.txtlocation.Text = "/tmp"
            form.btnOk.PerformClick()
            ' A non-numeric dealer gets a different message than an empty one, and the now-valid
            ' boxes lose their errors, so each click re-checks every box.
            Assert.Equal("Dealer ID is not valid", form.ErrorProvider.GetError(form.txtDealer))
            Assert.Equal("", form.ErrorProvider.GetError(form.txtShowroom) & form.ErrorProvider.GetError(form.txtlocation))
            Assert.False(form.lblmsg.Visible)

            form.txtDealer.Text = "12"
            form.btnOk.PerformClick()
            Assert.Equal("", form.ErrorProvider.GetError(form.txtDealer))
            Assert.True(form.lblmsg.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' xUnit creates a new instance for each test, so this starts as Nothing in every test.
    ''' </summary>
    Private closedCaption As String

    ' Answers OK to the next window that opens over Form1, a message box or a dialog, keeping its caption.
    Private Function CloseNextDialog() As Timer
        ' A WinForms timer ticks inside a modal dialog's message loop, so it still fires while the
        ' dialog blocks the test.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' The newest open form is taken as the dialog. Form1 itself is
                                    ' skipped, so ticks before any dialog opens do nothing.
                                    Dim shown As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                    If TypeOf shown Is Form1 Then Return
                                    closedCaption = shown.Text
                                    ' Setting DialogResult closes a modal form as if OK were
                                    ' pressed.
                                    shown.DialogResult = DialogResult.OK
                                End Sub
        closer.Start()
        Return closer
    End Function

    <Fact>
    Public Sub LoadWarnsAndDisablesTheTrayItemsWhenTheServiceIsNotInstalled()
        ' The closer is started before ShowForm because the warning appears during Load, inside
        ' Show.
        Using closer As Timer = CloseNextDialog(), form As Form1 = ShowForm(Nothing)
            Assert.Equal("Warning", closedCaption)
            Assert.False(form.Startmenu.Enabled Or form.Stopmenu.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BrowsePutsTheDialogsFolderIntoLocation()
        Using form As Form1 = ShowForm("Stopped"), closer As Timer = CloseNextDialog()
            form.txtlocation.Text = "/old"
            form.BrowserFolder.SelectedPath = "/tmp"
            form.btnBrowse.PerformClick()
            ' Non-null only if the browse dialog actually opened and was answered.
            Assert.NotNull(closedCaption)
            Assert.Equal("/tmp", form.txtlocation.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TrayStartRunsAStoppedService()
        Using form As Form1 = ShowForm("Stopped")
            ' Load marks the item that matches the state read from the file.
            Assert.True(form.Stopmenu.Checked)
            Assert.False(form.Startmenu.Checked)

            form.Startmenu.PerformClick()
            Assert.Equal("Running", File.ReadAllText(ServiceFile))
            Assert.True(form.Startmenu.Checked)
            Assert.False(form.Stopmenu.Checked)
        End Using

        ' A start that the service manager refuses is shown as a warning, and the marks stay.
        Using form As Form1 = ShowForm("Stopped"), closer As Timer = CloseNextDialog(),
              held As New FileStream(ServiceFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' FileShare.Read denies the write in ServiceController.Start, so the start fails.
            form.Startmenu.PerformClick()
            Assert.Equal("Warning", closedCaption)
            Assert.True(form.Stopmenu.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub TrayStopStopsARunningService()
        Using form As Form1 = ShowForm("Running")
            Assert.True(form.Startmenu.Checked)

            form.Stopmenu.PerformClick()
            Assert.Equal("Stopped", File.ReadAllText(ServiceFile))
            Assert.True(form.Stopmenu.Checked)
            Assert.False(form.Startmenu.Checked)
        End Using

        Using form As Form1 = ShowForm("Running"), closer As Timer = CloseNextDialog(),
              held As New FileStream(ServiceFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' The held stream makes Stop's write fail the same way.
            form.Stopmenu.PerformClick()
            Assert.Equal("Warning", closedCaption)
            Assert.True(form.Startmenu.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub TrayOpenRestoresTheMinimizedWindow()
        Using form As Form1 = ShowForm("Stopped")
            ' Minimizing first makes the test fail if Open does not restore the window.
            form.WindowState = FormWindowState.Minimized
            form.Openmenu.PerformClick()
            Assert.Equal(FormWindowState.Normal, form.WindowState)
        End Using
    End Sub

End Class
