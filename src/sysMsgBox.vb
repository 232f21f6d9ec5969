''' <summary>
''' The program's message dialog: a header, a message, a picture, up to two buttons, and an
''' optional text field and check box that are read back after ShowDialog.
''' </summary>
Public Class sysMsgBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers set the public fields before ShowDialog. sysMsgBox_Load copies them into the
    ''' controls, so changes made after the dialog opens are not shown.
    ''' </summary>
    Public textHeader As String = ""
    Public textMessage As String = ""
    Public someImage As Image = Nothing
    Public button1text As String = "OK"
    Public button2text As String = "Cancel"
    Public button2show As Boolean = True
    Public button3show As Boolean = False
    Public textfieldShow As Boolean = False
    ''' <summary>
    ''' Also read back: FormClosing copies the field's text here, so it holds what the user typed
    ''' once ShowDialog returns.
    ''' </summary>
    Public textfieldText As String = ""
    Public checkboxShow As Boolean = False
    Public checkboxText As String = ""
    ''' <summary>
    ''' The check box's initial state, and after closing the state the user left it in.
    ''' </summary>
    Public checkboxSelection As Boolean = False

    Friend WithEvents headerLabel As New Label With {.Location = New Point(84, 12), .Size = New Size(360, 24), .Font = New Font("Tahoma", 11, FontStyle.Bold)}
    Friend WithEvents messageLabel As New Label With {.Location = New Point(84, 40), .Size = New Size(360, 80), .Font = New Font("Tahoma", 9)}
    Friend WithEvents pictureBox As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(64, 64), .SizeMode = PictureBoxSizeMode.Zoom}
    Friend WithEvents textField As New TextBox With {.Location = New Point(84, 124), .Size = New Size(360, 80), .Multiline = True}
    Friend WithEvents checkBox As New CheckBox With {.Location = New Point(84, 210), .Size = New Size(360, 22)}
    ''' <summary>
    ''' Closes the dialog with OK; as AcceptButton it also answers Enter.
    ''' </summary>
    Friend WithEvents button1 As New Button With {.Location = New Point(244, 240), .Size = New Size(96, 28), .DialogResult = DialogResult.OK}
    ''' <summary>
    ''' Closes the dialog with Cancel; as CancelButton it also answers Escape.
    ''' </summary>
    Friend WithEvents button2 As New Button With {.Location = New Point(348, 240), .Size = New Size(96, 28), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(456, 280)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.BackColor = Color.White
        Me.Controls.AddRange(New Control() {headerLabel, messageLabel, pictureBox, textField, checkBox, button1, button2})
        Me.AcceptButton = button1
        Me.CancelButton = button2
    End Sub

    Private Sub sysMsgBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = softwareTitle
        headerLabel.Text = textHeader
        messageLabel.Text = textMessage
        pictureBox.Image = someImage
        button1.Text = button1text
        button2.Text = button2text
        button2.Visible = button2show
        ' Buttons widen to their captions (such as "Yes, run as administrator"), right-aligned.
        button1.Width = Math.Max(96, TextRenderer.MeasureText(button1.Text, button1.Font).Width + 24)
        button2.Width = Math.Max(96, TextRenderer.MeasureText(button2.Text, button2.Font).Width + 24)
        button2.Left = Me.ClientSize.Width - 12 - button2.Width
        ' Right-aligned with a 12-pixel margin and 8 pixels between the buttons. Two 96-wide
        ' buttons give button2.Left = 456 - 12 - 96 = 348 and button1.Left = 348 - 8 - 96 = 244;
        ' without button2, button1 takes its place at 348.
        button1.Left = If(button2show, button2.Left - 8, Me.ClientSize.Width - 12) - button1.Width
        textField.Visible = textfieldShow
        textField.Text = textfieldText
        checkBox.Visible = checkboxShow
        checkBox.Text = checkboxText
        checkBox.Checked = checkboxSelection
    End Sub

    Private Sub sysMsgBox_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, Cancel included, so callers check DialogResult before using these
        ' values.
        checkboxSelection = checkBox.Checked
        textfieldText = textField.Text
    End Sub

End Class
