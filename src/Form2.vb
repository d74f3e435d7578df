''' <summary>
''' A dialog for editing five strings. The caller sets gazou1 to gazou5 before showing it, and Load
''' copies them into the five text boxes. Only the OK button copies the boxes back and sets
''' OKClicked. Closing the dialog any other way leaves both the fields and OKClicked as they were.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Public gazou1 As String
    Public gazou2 As String
    Public gazou3 As String
    Public gazou4 As String
    Public gazou5 As String
    ''' <summary>
    ''' Starts False and the form never resets it, so a caller that reuses one instance would still
    ''' see True from an earlier OK.
    ''' </summary>
    Public OKClicked As Boolean

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = gazou1
        TextBox2.Text = gazou2
        TextBox3.Text = gazou3
        TextBox4.Text = gazou4
        TextBox5.Text = gazou5
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        gazou1 = TextBox1.Text
        gazou2 = TextBox2.Text
        gazou3 = TextBox3.Text
        gazou4 = TextBox4.Text
        gazou5 = TextBox5.Text
        OKClicked = True
        Me.Close()
    End Sub
End Class
