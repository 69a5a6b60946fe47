''' <summary>
''' Shows a numeric PIN pad and reports the result through the shared PINOK, PINTXT and PasswordUser
''' values, which Load resets. Digits come from buttons whose names contain "Knop" or from the
''' keyboard. Enter, by button or key, grants Service for the current time written backwards, or
''' Normaal plus the user's full name for the password of an active row among the first five of
''' Config.UserGrid. A blank entry passes when none of those rows is active. The form closes after
''' every Enter, so the caller reads the shared values afterwards.
''' </summary>
Public Class Password


#Region "Password.Activated"

    Private Sub Password_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' Focus goes to the label so the text box shows no caret.
        Label1.Focus()
    End Sub

#End Region

#Region "Password.Load"
    'Als het formulier wordt opgestart
    Private Sub Password_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PINOK = False
        PINTXT = ""
        For Each ctrl As Control In Me.Controls
            ' InStr returns a position, so any name containing "Knop" anywhere gets the three
            ' handlers.
            If InStr(ctrl.Name, "Knop") Then
                AddHandler ctrl.Click, AddressOf Knoppen_Click
                AddHandler ctrl.MouseDown, AddressOf Knoppen_MouseDown
                AddHandler ctrl.MouseUp, AddressOf Knoppen_MouseUp
            End If
        Next
        ' Sits 110 pixels below Main's top and is centred across the working area, e.g. width 1920
        ' with a 400-wide form gives Left 760.
        Me.Top = Main.Top + 110
        Me.Left = My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2
    End Sub
#End Region

#Region "Knoppen"

    Private Sub Knoppen_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub Knoppen_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        ' The pressed look shifts down 2 and shrinks by 3; MouseUp undoes exactly these amounts,
        ' so both must change together.
        sender.Top = sender.Top + 2
        sender.Height = sender.Height - 3
    End Sub


#End Region

#Region "Knoppen_MouseUp"

    Private Sub Knoppen_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)

        Dim Selected As Integer
        Dim Active As Boolean
        sender.Top = sender.Top - 2
        sender.Height = sender.Height + 3

        Active = False

        If sender.name = "KnopEnter" Then

            ' At 14:35 the formatted time is "1435" and the accepted service code is "5341".
            If TextBox1.Text = StrReverse(Format(Date.Now, "HHmm")) Then
                PINOK = True
                PINTXT = "Service"
            End If

            ' Rows 0 to 4 are read regardless of the grid's row count; a later matching row
            ' overwrites PasswordUser and also replaces a Service result with Normaal.
            For Selected = 0 To 4
                If Config.UserGrid.Item("UserActive", Selected).Value = True Then Active = True

                If (Config.UserGrid.Item("Password", Selected).Value = TextBox1.Text And Config.UserGrid.Item("UserActive", Selected).Value = True) Then
                    PINOK = True                 'Pin correct No of Yes
                    PINTXT = "Normaal"
                    PasswordUser = Config.UserGrid.Item("FullName", Selected).Value
                End If
            Next

            ' Active stays False only when none of the five rows is active.
            If (TextBox1.Text = "PIN" Or TextBox1.Text = "") And Active = False Then PINOK = True
            ' Closed only: the caller disposes the pad once its modal loop has ended (under Mono a
            ' pad disposed inside a timer tick that pumps on leaves that loop without its form).
            Me.Close()
        End If

        ' Digit buttons have five-letter names such as "Knop7", so Mid from position 5 yields the
        ' digit; "KnopEnter" and "KnopBcksp" are longer and skip this.
        If Len(sender.name) = 5 Then
            If TextBox1.Text = "PIN" Then
                TextBox1.UseSystemPasswordChar = True
                TextBox1.Font = New Drawing.Font("Arial", 21)
                TextBox1.Text = Mid(sender.name, 5)
            Else
                TextBox1.Text = TextBox1.Text + Mid(sender.name, 5)
            End If
            Label1.Focus()
        End If

        ' Emptying the box here leaves it blank rather than restoring "PIN".
        If sender.name = "KnopBcksp" And Len(TextBox1.Text) > 0 And TextBox1.Text <> "PIN" Then
            TextBox1.Text = Microsoft.VisualBasic.Left(TextBox1.Text, Len(TextBox1.Text) - 1)
        End If


    End Sub


#End Region

#Region "TextBox1"

#Region "TextBox1.MouseDown"

    'Weghalen cursor in textbox
    Private Sub TextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDown
        Label1.Focus()
    End Sub

#End Region

#Region "TextBox1.KeyPress"

    Private Sub Password_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress, TextBox1.KeyPress, Knop1.KeyPress, Knop2.KeyPress, Knop3.KeyPress, Knop4.KeyPress, Knop5.KeyPress, Knop6.KeyPress, Knop7.KeyPress, Knop8.KeyPress, Knop9.KeyPress, Knop0.KeyPress, KnopBcksp.KeyPress, KnopEnter.KeyPress
        ' Non-digits are swallowed and input stops at 10 characters.
        If Not Char.IsControl(e.KeyChar) Then
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                e.Handled = True
                Exit Sub
            End If
            If TextBox1.TextLength >= 10 Then
                e.Handled = True
                Exit Sub
            End If
            If TextBox1.Text = "PIN" Then TextBox1.Text = ""
            ' When the text box is the sender the unhandled key is typed in by the box itself;
            ' only the form's own event appends here, avoiding a double digit.
            If sender.name = "Password" Then
                TextBox1.Text = TextBox1.Text & e.KeyChar
            End If
            Exit Sub
        End If
        ' Character code 8 is Backspace.
        If Asc(e.KeyChar) = 8 And TextBox1.TextLength > 0 And TextBox1.Text <> "PIN" Then
            If sender.name = "Password" Then TextBox1.Text = TextBox1.Text.Remove(TextBox1.TextLength - 1)
        End If
        ' An empty box shows the "PIN" placeholder again.
        If TextBox1.TextLength = 0 Then TextBox1.Text = "PIN"
    End Sub
#End Region

#Region "Textbox1.Keyup"


    Private Sub Password_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles KnopEnter.KeyUp, KnopBcksp.KeyUp, Knop9.KeyUp, Knop8.KeyUp, Knop7.KeyUp, Knop6.KeyUp, Knop5.KeyUp, Knop4.KeyUp, Knop3.KeyUp, Knop2.KeyUp, Knop1.KeyUp, Knop0.KeyUp, TextBox1.KeyUp, Me.KeyUp
        Dim Selected As Integer
        Dim Active As Boolean
        ' Same check as the Enter button in Knoppen_MouseUp; a change to one must be repeated in
        ' the other.
        If e.KeyCode = Keys.Enter Then
            Active = False
            If TextBox1.Text = StrReverse(Format(Date.Now, "HHmm")) Then
                PINOK = True
                PINTXT = "Service"
            End If

            For Selected = 0 To 4
                If Config.UserGrid.Item("UserActive", Selected).Value = True Then Active = True

                If (Config.UserGrid.Item("Password", Selected).Value = TextBox1.Text And Config.UserGrid.Item("UserActive", Selected).Value = True) Then
                    PINOK = True                 'Pin correct No of Yes
                    PINTXT = "Normaal"
                    PasswordUser = Config.UserGrid.Item("FullName", Selected).Value
                End If
            Next

            If (TextBox1.Text = "PIN" Or TextBox1.Text = "") And Active = False Then PINOK = True

            Me.Close()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged

        ' The placeholder is shown in plain text; any other content is masked.
        If TextBox1.Text = "PIN" Then
            TextBox1.UseSystemPasswordChar = False
            TextBox1.Font = New Drawing.Font("Microsoft Sans Serif", 21)

        Else
            TextBox1.UseSystemPasswordChar = True
            TextBox1.Font = New Drawing.Font("Arial", 21)
        End If

    End Sub
#End Region

#End Region

End Class
