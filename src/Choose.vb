Imports OpenNETCF.Windows.Forms

Public Class Choose

    Public conn As System.Data.SqlServerCe.SqlCeConnection
    Public cmd As System.Data.SqlServerCe.SqlCeCommand
    Public rs As System.Data.SqlServerCe.SqlCeResultSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Choose_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        NoQs = 0
    End Sub

    Private Sub Choose_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim betas As New Welcome
        betas.Show()
        Me.Hide()
    End Sub


    Private Sub TestList_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim betas As New Test
        betas.Show()
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Scaling runs first so the topic column fills the scaled width less 76; a 240-wide form
    ''' leaves 164.
    ''' </summary>
    Private Sub Choose_Load1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_resolution()
        DataGridTextBoxColumn2.Width = Me.Bounds.Width - 76

        ' The database password is this device's GUID string.
        conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source = \My Documents\evtanex.sdf;Password=" & OpenNETCF.WindowsCE.DeviceManagement.GetDeviceGuid().ToString())

        Try

            conn.Open()

            cmd = conn.CreateCommand
            cmd.CommandText = "SELECT distinct language,topic FROM olletest"
            rs = cmd.ExecuteResultSet(System.Data.SqlServerCe.ResultSetOptions.Updatable)

            Me.DataGrid1.DataSource = rs.ResultSetView

        Catch ex As Exception

            ' Any failure to open or query leaves the grid unbound and shows only this message.
            Me.StatusBar1.Visible = True
            Me.StatusBar1.Text = "Database fatal error!"

        End Try

    End Sub


    ''' <summary>
    ''' Click, double-click and key press all open the test for the current row.
    ''' </summary>
    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.KeyPress, DataGrid1.DoubleClick, DataGrid1.Click
        ' Column 0 is language and column 1 is topic, matching the SELECT order; both are set
        ' before Test is created. With no pair listed (an empty table, or the database error)
        ' there is no row to open.
        If rs Is Nothing OrElse rs.ResultSetView.Count = 0 Then Exit Sub
        SelectedLanguage = Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0).ToString
        SelectedTopic = Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 1).ToString
        Dim betal As New Test
        betal.Show()
        Me.Hide()
    End Sub

    Private Sub Set_resolution()


        Dim fact_y, fact_x As Single

        fact_y = SystemInformation2.PrimaryMonitorSize.Height / 320
        fact_x = SystemInformation2.PrimaryMonitorSize.Width / 240


        Dim factor As New System.Drawing.SizeF(fact_x, fact_y)

        Me.Scale(factor)

    End Sub

End Class
