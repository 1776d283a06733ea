' Collects a dealer ID, a showroom ID and a location, checks them, and saves them as a one-row
' table with its schema to an XML file in the startup folder, replacing any earlier file. At load
' the form binds a ServiceController to a named Windows service and checks the Start or Stop menu
' item to match the service's status. The start and stop handlers act through that same controller
' and swap the checks. If the service cannot be queried at load, both menu items are disabled.
Imports System.ServiceProcess

Public Class Form1

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' isvalid marks every bad box before anything is written; when it returns false,
            ' nothing is saved and the boxes keep their text.
            If Me.isvalid = True Then
                Dim _table As DataTable
                Dim _row As DataRow
                _table = New DataTable

                _row = _table.NewRow
                _table.Columns.Add("Dealer_id")
                _table.Columns.Add("Showroom_id")
                _table.Columns.Add("Location")

                _row("Dealer_id") = Me.txtDealer.Text
                _row("Showroom_id") = Me.txtShowroom.Text
                _row("Location") = Me.txtlocation.Text
                _table.Rows.Add(_row)

                Dim _xmlds As DataSet = New DataSet
                _xmlds.Tables.Add(_table)

                Dim fileName As String = Application.StartupPath & "/ETPOS_Info.xml"
                ' Deleting the file first means each save replaces the file, so it holds only the
                ' latest entry.
                If (System.IO.File.Exists(fileName)) Then System.IO.File.Delete(fileName)
                ' WriteSchema puts the column definitions before the row, so the file can be read
                ' back into a DataSet with the same three columns.
                _xmlds.WriteXml(fileName, XmlWriteMode.WriteSchema)

                Me.lblmsg.Visible = True

                Me.clear()

            End If
        Catch ex As Exception
            ' A failure while saving hides the success label and shows why nothing was stored.
            Me.lblmsg.Visible = False
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only after a successful write, so the next entry starts with empty boxes.
    ''' </summary>
    Public Function clear()
        Me.txtDealer.Text = ""
        Me.txtShowroom.Text = ""
        Me.txtlocation.Text = ""
    End Function

    ''' <summary>
    ''' Starts as true and clears old error marks, then runs every check; each failure sets an error
    ''' on its box, moves focus there and sets the result to false. Focus ends on the last box that
    ''' failed.
    ''' </summary>
    Public Function isvalid() As Boolean
        isvalid = True
        ErrorProvider.Clear()
        If Not IsNumeric(Me.txtDealer.Text) Then
            ErrorProvider.SetError(Me.txtDealer, "Dealer ID is not valid")
            Me.txtDealer.Focus()
            isvalid = False
        End If
        ' A blank dealer box fails both checks. This one runs second, so "Please enter valid
        ' Dealer ID" replaces "Dealer ID is not valid".
        If Trim(Me.txtDealer.Text) = "" Then
            ErrorProvider.SetError(Me.txtDealer, "Please enter valid Dealer ID")
            Me.txtDealer.Focus()
            isvalid = False
        End If

        If Not IsNumeric(Me.txtShowroom.Text) Then
            ErrorProvider.SetError(Me.txtShowroom, "Showroom ID is not valid")
            Me.txtShowroom.Focus()
            isvalid = False
        End If
        If Trim(Me.txtShowroom.Text) = "" Then
            ErrorProvider.SetError(Me.txtShowroom, "Please enter valid Showroom ID")
            Me.txtShowroom.Focus()
            isvalid = False
        End If
        If Trim(Me.txtlocation.Text) = "" Then
            ErrorProvider.SetError(Me.txtlocation, "Please provide the valid location.")
            Me.txtlocation.Focus()
            isvalid = False
        End If
    End Function

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' After Cancel the box keeps its value.
        If BrowserFolder.ShowDialog() = DialogResult.OK Then
            Me.txtlocation.Text = BrowserFolder.SelectedPath
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Creating the controller does not contact the service. Reading Status does, and it
            ' throws when no service has that name, which sends control to the catch.
            ExportServiceController = New ServiceController("obreNor Customer Export Service")
            ExportNotify = New NotifyIcon
            ExportNotify.Visible = True
            ExportContext = New ContextMenu
            ' Any status other than Running, including the pending states, checks Stop.
            If ExportServiceController.Status = ServiceControllerStatus.Running Then
                Startmenu.Checked = True
            Else
                Stopmenu.Checked = True
            End If
        Catch ex As Exception
            ' Any failure in the block shows this message, and disabling both items keeps their
            ' handlers from running.
            MessageBox.Show("obreNor Customer Export Service is not installed.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Startmenu.Enabled = False
            Me.Stopmenu.Enabled = False
        End Try
    End Sub

    Private Sub Startmenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Startmenu.Click
        ' Only a fully Stopped service is started, and pending states are ignored. Start does not
        ' wait, so Status after Refresh may still be StartPending. A refused start is shown.
        Try
            If ExportServiceController.Status = ServiceControllerStatus.Stopped Then
                ExportServiceController.Start()
                ExportServiceController.Refresh()
                Stopmenu.Checked = False
                Startmenu.Checked = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Stopmenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stopmenu.Click
        Try
            ' A stop is tried only when the service is Running and accepts stop. Otherwise the
            ' checks stay as they are and nothing is shown.
            If ExportServiceController.Status = ServiceControllerStatus.Running Then
                If ExportServiceController.CanStop = True Then
                    ExportServiceController.Stop()
                    ' Stop does not wait, so after Refresh the status may still be StopPending
                    ' even though the menu already shows Stop.
                    ExportServiceController.Refresh()
                    Stopmenu.Checked = True
                    Startmenu.Checked = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Openmenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Openmenu.Click
        ' Only a minimized window is restored; a normal or maximized window is left unchanged.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub


End Class
