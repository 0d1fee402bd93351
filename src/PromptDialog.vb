''' <summary>
''' Each constructor builds a PromptForm, configures it, shows it modally, copies the result into
''' ResultText and DialogOutcome, and then disposes it. Calling a constructor is therefore the whole
''' interaction, and the caller reads the two fields afterwards. The first constructor asks for a
''' number through a NumericUpDown. The second shows a message with an optional text box, with the
''' buttons chosen by a MsgBoxStyle and the colour and picture chosen by a WarningLevel.
''' </summary>
Public NotInheritable Class PromptDialog
    Public ResultText As String = String.Empty
    Public DialogOutcome As DialogResult = DialogResult.Retry

    '   This is for this InputBox. Z.B.:
    '   InputBox("Set LTS Landscape", "Set...", 9.1,5,13,0.1,False)
    Sub New _
        (ByVal Heading As String, ByVal Message As String,
         ByVal Defaultvalue As Single, ByVal MinValue As Integer, ByVal MaxValue As Integer,
         ByVal IncrementValue As Single, ByVal Option1 As Boolean)

        Dim myCstMsgBox As New PromptForm

        myCstMsgBox.MessageLabel.Text = Heading
        ' Minimum and Maximum are set before Value, so a default inside the range is accepted;
        ' with 5 to 13, a default of 9.1 works.
        myCstMsgBox.NumericUpDown1.Minimum = MinValue
        myCstMsgBox.NumericUpDown1.Maximum = MaxValue
        Try
            ' A default outside the range makes NumericUpDown throw; the message is shown and the
            ' control keeps its previous value.
            myCstMsgBox.NumericUpDown1.Value = CDec(Defaultvalue)
        Catch ex As Exception
            MsgBox("The value 'Defaultvalue' is invalid (" + ex.Message)
        End Try
        myCstMsgBox.NumericUpDown1.Increment = IncrementValue

        ' How many decimal places to show after the decimal?
        If Option1 = True Then
            ' True shows whole numbers and False shows one decimal, so a value of 9.1 appears as 9
            ' or 9.1.
            myCstMsgBox.NumericUpDown1.DecimalPlaces = 0
        Else
            myCstMsgBox.NumericUpDown1.DecimalPlaces = 1
        End If

        ' Set value
        myCstMsgBox.NumericUpDown1.Visible = True
        myCstMsgBox.TextBox.Visible = False
        myCstMsgBox.Text = Message
        myCstMsgBox.Button_Yes.Visible = False
        myCstMsgBox.Button_No.Visible = False
        myCstMsgBox.MessageLabel.ForeColor = Color.White
        myCstMsgBox.PictureBox1.Visible = False

        ' Show the messagebox
        DialogOutcome = myCstMsgBox.ShowDialog
        ' The value is read after the dialog closes but before Dispose, and it is formatted with
        ' the current culture.
        ResultText = myCstMsgBox.NumericUpDown1.Value.ToString
        myCstMsgBox.Dispose()
        myCstMsgBox = Nothing
    End Sub

    Public Enum WarningLevel
        Normal
        Hint
        Warning
    End Enum

    Sub New(ByVal Heading As String, ByVal Message As String,
            ByVal msgboxstyle As MsgBoxStyle, ByVal PictureLevel As WarningLevel,
            Optional ByVal ShowInputbox As Boolean = False, Optional ByVal InputboxText As String = "",
            Optional ByVal UsePasswordChar As Boolean = False, Optional ByVal ChkBoxText As String = "")
        ' Create the messagebox
        Dim myCstMsgbox As New PromptForm
        myCstMsgbox.MessageLabel.Text = Heading
        ' The text box is shown only for input prompts; ResultText still reads it when it is
        ' hidden.
        myCstMsgbox.TextBox.Visible = ShowInputbox
        myCstMsgbox.Text = Message


        ' Masks the typed input with asterisks.
        If UsePasswordChar = True Then myCstMsgbox.TextBox.PasswordChar = "*"c
        ' Only a non-empty value replaces the text the form was designed with.
        If InputboxText <> String.Empty Then myCstMsgbox.TextBox.Text = InputboxText

        ' Which buttons to hide?
        Select Case msgboxstyle
            ' OkCancel leaves OK and Cancel, ApplicationModal leaves only OK, YesNo leaves Yes and
            ' No, and YesNoCancel leaves Yes, No and Cancel; any other style leaves all buttons
            ' visible.
            Case MsgBoxStyle.OkCancel
                myCstMsgbox.Button_Yes.Visible = False
                myCstMsgbox.Button_No.Visible = False

            Case MsgBoxStyle.ApplicationModal
                myCstMsgbox.Button_Cancel.Visible = False
                myCstMsgbox.Button_Yes.Visible = False
                myCstMsgbox.Button_No.Visible = False

            Case MsgBoxStyle.YesNo
                myCstMsgbox.Button_Cancel.Visible = False
                myCstMsgbox.Button_OK.Visible = False

            Case MsgBoxStyle.YesNoCancel
                myCstMsgbox.Button_OK.Visible = False

        End Select

        ' Which Picture?
        Select Case PictureLevel
            ' Normal uses white text and no picture; Hint uses yellow and Warning uses red, and
            ' both show the picture.
            Case WarningLevel.Normal
                myCstMsgbox.MessageLabel.ForeColor = Color.White
                myCstMsgbox.PictureBox1.Visible = False
            Case WarningLevel.Hint
                myCstMsgbox.MessageLabel.ForeColor = Color.Yellow
                myCstMsgbox.PictureBox1.Visible = True
            Case WarningLevel.Warning
                myCstMsgbox.MessageLabel.ForeColor = Color.Red
                myCstMsgbox.PictureBox1.Visible = True
        End Select

        ' Change size of msgbox
        Dim Messagebox_Width As Integer = myCstMsgbox.MessageLabel.Size.Width + 60 + myCstMsgbox.PictureBox1.Width
        If Messagebox_Width < 430 Then Messagebox_Width = 430
        myCstMsgbox.Width = Messagebox_Width
        ' The text box height is added even when the text box is hidden, so message-only prompts
        ' are that much taller.
        myCstMsgbox.Height = myCstMsgbox.MessageLabel.Bottom + myCstMsgbox.ButtonPanel.Height + myCstMsgbox.TextBox.Height + 50

        ' Show the messagebox
        DialogOutcome = myCstMsgbox.ShowDialog
        ' This takes the text box's text even when it was hidden, which then is InputboxText or
        ' the text the form was designed with.
        ResultText = myCstMsgbox.TextBox.Text
        myCstMsgbox.Dispose()
        myCstMsgbox = Nothing
    End Sub
End Class
