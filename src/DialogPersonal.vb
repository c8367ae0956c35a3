' A modal dialog lists the staff of one branch (IdSuc), lets the user filter them, pick a row and
' return its Dni with DialogResult OK. Every search goes through BuscarToolStripButton_Click,
' which calls Cls.LeerPersonal with IdSuc. Load runs that search first and then fills Cls.sector
' for the branch. After the add, edit or enrolment forms close, the same search runs again so the
' grid shows current data.
Imports MySql.Data.MySqlClient
Public Class DialogPersonal
    ''' <summary>
    ''' One shared instance whose sector object is refilled by Load and by each enrolment, so it
    ''' holds whichever sector was filled last.
    ''' </summary>
    Private Cls As New ClsManPersonal
    Private _Dni As Integer
    Property Dni As Integer
        Get
            Return _Dni
        End Get
        Set(ByVal value As Integer)
            _Dni = value
        End Set
    End Property
    Private _idSuc As Integer
    Property IdSuc As Integer
        Get
            Return _idSuc
        End Get
        Set(ByVal value As Integer)
            _idSuc = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' With no current row, or a value that can't convert to Integer, the Catch closes the
            ' dialog with Cancel and leaves Dni unchanged.
            Dni = PersonalDataGridView.CurrentRow.Cells(dniDataGridView.Name).Value
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BuscarToolStripButton_Click(sender As Object, e As EventArgs) Handles BuscarToolStripButton.Click
        Try
            ' The DNI box wins when both boxes have text: DNI "123" with name "Ana" searches by
            ' 123 only. Non-numeric DNI text makes CInt throw, and the error shows in the message
            ' box. With both boxes empty, 0 is passed as the DNI.
            If DniToolStripTextBox.Text.Length > 0 Then
                PersonalDataGridView.DataSource = Cls.LeerPersonal(CInt(DniToolStripTextBox.Text), IdSuc)
            ElseIf NombreToolStripTextBox.Text.Length > 0 Then
                PersonalDataGridView.DataSource = Cls.LeerPersonal(NombreToolStripTextBox.Text, IdSuc)
            Else
                PersonalDataGridView.DataSource = Cls.LeerPersonal(0, IdSuc)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.TXT_ERROR_CONECTAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DialogPersonal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BuscarToolStripButton_Click(sender, e)
        ' Unlike the search, an exception from this fill isn't caught here.
        Cls.sector.FillBysector(IdSuc, Cls.getConn)
    End Sub

    Private Sub InscripcionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InscripcionToolStripMenuItem.Click
        Dim row As DataGridViewRow = PersonalDataGridView.CurrentRow
        ' Nothing happens unless at least one row is selected, though the values come from
        ' CurrentRow.
        If PersonalDataGridView.SelectedRows.Count > 0 Then
            ' The reader model of the person's sector picks the enrolment form; any other model
            ' does nothing.
            Cls.sector.FillBysector(row.Cells(id_sectorDataGridView.Name).Value, Cls.getConn)
            If Cls.sector.tipo_lector = "FP200" Then
                Dim rn As New Inscripcion(row.Cells(nyaDataGridView.Name).Value, row.Cells(id_personalDataGridView.Name).Value)
                ' The grid is refreshed only when the enrolment form returns OK.
                If rn.ShowDialog = Windows.Forms.DialogResult.OK Then
                    BuscarToolStripButton_Click(sender, e)
                End If
                rn.Dispose()
            ElseIf Cls.sector.tipo_lector = "SB1001U" Then
                Dim rn As New FrmInscripcionSB1001U(row.Cells(id_personalDataGridView.Name).Value, Cls.sector.id_sector)
                If rn.ShowDialog = Windows.Forms.DialogResult.OK Then
                    BuscarToolStripButton_Click(sender, e)
                End If
                rn.Dispose()
            End If
        End If
        row = Nothing
    End Sub

    Private Sub AltaPersonalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AltaPersonalToolStripMenuItem.Click
        Dim newFrmPersonal As New FrmPersonal
        newFrmPersonal.ShowDialog()
        newFrmPersonal.Dispose()
        ' The refresh runs whatever the new-staff form returned.
        BuscarToolStripButton_Click(sender, e)
    End Sub

    Private Sub ModificarPersonalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarPersonalToolStripMenuItem.Click
        If PersonalDataGridView.SelectedRows.Count > 0 Then
            Dim newFrmPersonal As New FrmPersonal
            ' The selected person's id is set before ShowDialog, so it is in place when the form
            ' opens.
            newFrmPersonal.idPersonal = PersonalDataGridView.CurrentRow.Cells(id_personalDataGridView.Name).Value
            newFrmPersonal.ShowDialog()
            newFrmPersonal.Dispose()
            BuscarToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub NombreToolStripTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles NombreToolStripTextBox.KeyDown
        ' Enter in either box runs the same search, keeping the DNI-first priority.
        If e.KeyCode = Keys.Enter Then
            BuscarToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub DniToolStripTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles DniToolStripTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            BuscarToolStripButton_Click(sender, e)
        End If
    End Sub

    Public Sub New(Optional Id_Suc As Integer = 0)
        ' IdSuc is assigned before InitializeComponent. When no branch is given it defaults to 0.
        IdSuc = Id_Suc
        InitializeComponent()
    End Sub
End Class
