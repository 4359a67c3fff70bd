Public Class SolutionFormat

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub SolutionFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Show the solution being formatted and its current colour
        Dim SolutionFormatting As SolutionOptions = WebFormat(int_Format)
        Label1.Text = SolutionFormatting.SolName
        Panel1.BackColor = Color.FromArgb(255, Color.FromArgb(SolutionFormatting.SolDisplayColor))

    End Sub

    Private Sub BtnColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnColour.Click

        ColorDialog1.Color = Panel1.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Panel1.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        ' The new colour keeps the transparency of the one it replaces, so overlapping solutions
        ' stay visible.
        Dim SolutionFormatting As SolutionOptions = WebFormat(int_Format)
        SolutionFormatting.SolDisplayColor = Color.FromArgb(Color.FromArgb(SolutionFormatting.SolDisplayColor).A, Panel1.BackColor).ToArgb()
        WebFormat(int_Format) = SolutionFormatting
        Me.Close()

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub SolutionFormat_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        'Let the next Format click open a window again
        DoubleClickNo = False

    End Sub

End Class
