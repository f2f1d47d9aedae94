''' <summary>
''' A text box followed by small browse buttons. NumberOfButtons shows the first buttons and hides
''' the rest, and 0 (as the forms set it) shows them all; the first two raise Button1Click and
''' Button2Click.
''' </summary>
Public Class TextBrowse
    Inherits System.Windows.Forms.UserControl

    Public Event Button1Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event Button2Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Private ReadOnly mTextBox As New TextBox
    Private ReadOnly mButtons() As System.Windows.Forms.Button = {New System.Windows.Forms.Button, New System.Windows.Forms.Button}

    Public Sub New()
        MyBase.New()
        For Each b As System.Windows.Forms.Button In mButtons
            b.Dock = DockStyle.Right
            b.Width = 22
            Controls.Add(b)
        Next
        mTextBox.Dock = DockStyle.Fill
        Controls.Add(mTextBox)
        mTextBox.BringToFront()
        AddHandler mButtons(0).Click, Sub(s, e) RaiseEvent Button1Click(Me, e)
        AddHandler mButtons(1).Click, Sub(s, e) RaiseEvent Button2Click(Me, e)
        Height = mTextBox.PreferredHeight
    End Sub

    Public ReadOnly Property TextBox() As TextBox
        Get
            Return mTextBox
        End Get
    End Property

    Public ReadOnly Property Button(ByVal index As Integer) As System.Windows.Forms.Button
        Get
            Return mButtons(index)
        End Get
    End Property

    Public WriteOnly Property NumberOfButtons() As Integer
        Set(ByVal Value As Integer)
            For i As Integer = 0 To mButtons.Length - 1
                mButtons(i).Visible = Value = 0 OrElse i < Value
            Next
        End Set
    End Property

End Class
