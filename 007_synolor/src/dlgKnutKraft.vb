''' <summary>
''' Edits one clsNodeForce in a dialog, writing each change straight into that object. On load it
''' fills the load-type, type and direction combo boxes and one "Knut n" entry per node, then Skriv
''' shows the object's current values. Each control's Validating handler copies its selection back
''' into NodeForce. OK and Delete only hide the form, and the caller reads Delete() to learn which
''' button was used. NodeForce must be set before the form is shown, unless the node list is empty.
''' </summary>
Public Class dlgKnutKraft
    ''' <summary>
    ''' Reset to False on every Load and set True only by the Delete button.
    ''' </summary>
    Dim m_bDelete As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Property NodeForce As clsNodeForce
    Public Property KnutListEnabled = True

    Public WriteOnly Property DeleteButton_Visible As Boolean
        Set(ByVal Value As Boolean)
            btnDelete.Visible = Value
        End Set
    End Property

    Private Sub dlgKnutKraft_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no nodes the form sets NodeForce to Nothing and closes before any list is filled,
        ' so the caller gets Nothing back.
        If clsKnutFile.List.Count <= 0 Then
            NodeForce = Nothing
            Me.Close()
            Exit Sub
        End If

        cmbLastTyp.Items.Clear()
        For n As Short = 0 To clsLoadType_Base.Lista.Count - 1
            cmbLastTyp.Items.Insert(n, clsLoadType_Base.Lista.Item(n).Desc)
        Next n

        cmbTyp.Items.Clear()
        For n As Short = 0 To NodeForce.Typer.Antal - 1
            cmbTyp.Items.Insert(n, NodeForce.Typer.Item(n))
        Next n

        cmbRiktning.Items.Clear()
        For n As Short = 0 To NodeForce.Riktn.Antal - 1
            cmbRiktning.Items.Insert(n, NodeForce.Riktn.Item(n))
        Next n

        OKButton.Text = cyraDex.frm.OKButtonCaptionStang
        m_bDelete = False

        cmbKnut.Items.Clear()
        For n As Short = 0 To cyraDex.Construction.knutFile.Antal - 1
            cmbKnut.Items.Add("Knut " & (n + 1).ToString)
        Next n
        cmbKnut.Enabled = KnutListEnabled
        ' The node number is zero-based and matches the "Knut n+1" labels; for example, num 2
        ' selects "Knut 3".
        cmbKnut.SelectedIndex = NodeForce.Knut.num
        Skriv()
    End Sub

    Private Sub cmbLastTyp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbLastTyp.Validating
        NodeForce.LoadType.Typ = cmbLastTyp.SelectedIndex
        e.Cancel = False
    End Sub

    Private Sub cmbTyp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbTyp.Validating
        NodeForce.Typer.Index = cmbTyp.SelectedIndex
        ' Skriv rewrites every field after a type change, not just this one.
        Skriv()
        e.Cancel = False
    End Sub

    Private Sub cmbRiktning_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbRiktning.Validating
        NodeForce.Riktn.Index = cmbRiktning.SelectedIndex
        e.Cancel = False
    End Sub

    Private Sub cmbKnut_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbKnut.Validating
        NodeForce.Knut.num = cmbKnut.SelectedIndex
        e.Cancel = False
    End Sub




    Private Sub edtVanster_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtVanster.Validating
        ' The text passes through Vanster.Validate, and the box shows whatever that call returns.
        edtVanster.Text = NodeForce.Vanster.Validate(edtVanster.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(sender As Object, e As System.EventArgs) Handles OKButton.Click
        ' Hiding rather than closing keeps the form open to the caller, so it can still read
        ' NodeForce and Delete().
        Me.Hide()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As System.EventArgs) Handles btnDelete.Click
        m_bDelete = True
        Me.Hide()
    End Sub

    Public Function Delete() As Boolean
        Return m_bDelete
    End Function

    Private Sub Skriv()
        cmbLastTyp.Text = NodeForce.LoadType.Text
        cmbTyp.Text = NodeForce.Typer.text
        cmbRiktning.Text = NodeForce.Riktn.text
        edtVanster.Text = NodeForce.Vanster.txt
    End Sub
End Class
