''' <summary>
''' Lets the user pick a 24-hour time and hands it back to the Programmazione form. TextBox22 on
''' this form holds the working value as "h:m" text. Every step handler splits that text at the
''' colon, adds or subtracts one with wrap-around, writes it back and redraws the changed field's
''' two digit images: Pic1 and Pic2 for hours, pic33 and Pic4 for minutes. Each step button steps
''' once on MouseDown and then enables its own timer, which repeats the step until MouseUp.
''' entra_Click zero-pads the time, copies it to Programmazione.TextBox22 and hides this form, while
''' Bar1 drags the form through the shared drag and start fields.
''' </summary>
Public Class SceltaOra
    ''' <summary>
    ''' True only between a MouseDown and a MouseUp on Bar1. Bar1_MouseMove moves the form only
    ''' while this is True, so plain hovering over the bar does nothing.
    ''' </summary>
    Public drag As Boolean
    ''' <summary>
    ''' Pointer position at the moment Bar1 was pressed, in Bar1's own client coordinates. Every
    ''' later move is measured against this point.
    ''' </summary>
    Public start As Point

    ''' <summary>
    ''' Accepts the current choice and does the only padding in this form, since every step handler
    ''' writes fields back without leading zeros.
    ''' </summary>
    Private Sub entra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles entra.Click

        ' The text is expected to hold a colon. The part before it is the hour and the part after
        ' it is the minute, and either may be one digit after stepping.
        Dim ss As String = TextBox22.Text
        ' IndexOf is zero-based, so the minute length is the whole length minus the colon position
        ' plus one. For "7:5" the colon is at 1, so Right(ss, 3 - 2) gives "5".
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        ' Left keeps exactly the characters before the colon, which is "7" in the example above.
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' Pads one-digit fields, so "7:5" is passed on as "07:05". A value that is already two
        ' digits, such as "12", is left as it is.
        If Len(hh) = 1 Then hh = "0" + hh
        If Len(mm) = 1 Then mm = "0" + mm
        ' Writes straight into the other form's TextBox22. This is the one point where the chosen
        ' time leaves this form.
        Programmazione.TextBox22.Text = hh + ":" + mm
        ' Hides rather than closes, so the form keeps its TextBox22 text and digit images for the
        ' next time it is shown.
        Me.Hide()
        ' Programmazione is turned back on only after this form is hidden. Nothing in this form
        ' disables it.
        Programmazione.Enabled = True

    End Sub

    ''' <summary>
    ''' Repeat step for "minute up". ButtonX4 MouseDown enables it and ButtonX4 MouseUp disables it,
    ''' and each tick does the same step as the press itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Re-reads the text on every tick, so each tick builds on what the previous tick or press
        ' wrote.
        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' mm is a String, so "+ 1" converts it to a number, adds one and stores the result back as
        ' text without a leading zero. For example, "05" + 1 becomes "6".
        mm = mm + 1
        ' Minutes wrap from 59 to 0 and the hour is left alone. The comparison is numeric, so the
        ' text "60" matches.
        If mm = 60 Then mm = 0
        ' Writes the unpadded form, for example "7:0". The next step and entra_Click both parse it
        ' again at the colon.
        TextBox22.Text = hh + ":" + mm

        ' A one-digit minute means the tens digit is zero, so pic33 is set to _0 and only Pic4
        ' depends on mm.
        If Len(mm) = 1 Then
            pic33.Image = My.Resources._0
            ' The cases compare text, and mm now holds only the digits of the number, so "6" lands
            ' on Case "6".
            Select Case mm
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        Else
            ' For two digits, the first character picks the tens image. For 45 that is "4", and
            ' after a wrap-free step the only possible values are "1" to "5".
            Select Case Microsoft.VisualBasic.Left(mm, 1)
                Case "0"
                    pic33.Image = My.Resources._0
                Case "1"
                    pic33.Image = My.Resources._1
                Case "2"
                    pic33.Image = My.Resources._2
                Case "3"
                    pic33.Image = My.Resources._3
                Case "4"
                    pic33.Image = My.Resources._4
                Case "5"
                    pic33.Image = My.Resources._5
                Case "6"
                    pic33.Image = My.Resources._6
                Case "7"
                    pic33.Image = My.Resources._7
                Case "8"
                    pic33.Image = My.Resources._8
                Case "9"
                    pic33.Image = My.Resources._9
            End Select

            ' The last character picks the units image, which is "5" for 45.
            Select Case Microsoft.VisualBasic.Right(mm, 1)
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Repeat step for "hour up". ButtonX2 MouseDown enables it and ButtonX2 MouseUp disables it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' Uses the same text-to-number addition as the minutes. "09" + 1 gives "10", and "23" + 1
        ' gives 24 before the wrap below.
        hh = hh + 1
        ' Hours run from 0 through 23: 23 + 1 wraps to 0.
        If hh = 24 Then hh = 0
        ' Only the hour is rebuilt. mm is written back exactly as it was parsed, so any padding
        ' the minute had is kept.
        TextBox22.Text = hh + ":" + mm

        ' Hours 0 through 9 show a zero in Pic1 and their single digit in Pic2.
        If Len(hh) = 1 Then
            Pic1.Image = My.Resources._0
            Select Case hh
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        Else

            ' Covers hours 10 through 23, so the first character that reaches this point is "1" or
            ' "2".
            Select Case Microsoft.VisualBasic.Left(hh, 1)
                Case "0"
                    Pic1.Image = My.Resources._0
                Case "1"
                    Pic1.Image = My.Resources._1
                Case "2"
                    Pic1.Image = My.Resources._2
                Case "3"
                    Pic1.Image = My.Resources._3
                Case "4"
                    Pic1.Image = My.Resources._4
                Case "5"
                    Pic1.Image = My.Resources._5
                Case "6"
                    Pic1.Image = My.Resources._6
                Case "7"
                    Pic1.Image = My.Resources._7
                Case "8"
                    Pic1.Image = My.Resources._8
                Case "9"
                    Pic1.Image = My.Resources._9
            End Select

            ' The second character goes to Pic2. For 23 that is "3".
            Select Case Microsoft.VisualBasic.Right(hh, 1)
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Repeat step for "minute down". ButtonX5 MouseDown enables it and ButtonX5 MouseUp disables
    ''' it.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' The subtraction is numeric. "10" - 1 gives "9", which drops to one digit, so the branch
        ' below draws pic33 as zero.
        mm = mm - 1
        ' 0 - 1 wraps to 59 and the hour is left alone, which mirrors the 59-to-0 wrap of the "up"
        ' step.
        If mm = -1 Then mm = 59
        TextBox22.Text = hh + ":" + mm

        ' Minutes 0 through 9 take this branch. A wrap to 59 takes the two-digit branch and shows
        ' 5 and 9.
        If Len(mm) = 1 Then
            pic33.Image = My.Resources._0
            Select Case mm
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(mm, 1)
                Case "0"
                    pic33.Image = My.Resources._0
                Case "1"
                    pic33.Image = My.Resources._1
                Case "2"
                    pic33.Image = My.Resources._2
                Case "3"
                    pic33.Image = My.Resources._3
                Case "4"
                    pic33.Image = My.Resources._4
                Case "5"
                    pic33.Image = My.Resources._5
                Case "6"
                    pic33.Image = My.Resources._6
                Case "7"
                    pic33.Image = My.Resources._7
                Case "8"
                    pic33.Image = My.Resources._8
                Case "9"
                    pic33.Image = My.Resources._9
            End Select

            Select Case Microsoft.VisualBasic.Right(mm, 1)
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Repeat step for "hour down". ButtonX3 MouseDown enables it and ButtonX3 MouseUp disables it.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' "10" - 1 gives "9", which is one digit, so Pic1 is redrawn as zero below.
        hh = hh - 1
        ' 0 - 1 wraps to 23, matching the 0 to 23 range used by the "+" side.
        If hh = -1 Then hh = 23
        TextBox22.Text = hh + ":" + mm

        ' After the wrap to 23, the two-digit branch shows "2" in Pic1 and "3" in Pic2.
        If Len(hh) = 1 Then
            Pic1.Image = My.Resources._0
            Select Case hh
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(hh, 1)
                Case "0"
                    Pic1.Image = My.Resources._0
                Case "1"
                    Pic1.Image = My.Resources._1
                Case "2"
                    Pic1.Image = My.Resources._2
                Case "3"
                    Pic1.Image = My.Resources._3
                Case "4"
                    Pic1.Image = My.Resources._4
                Case "5"
                    Pic1.Image = My.Resources._5
                Case "6"
                    Pic1.Image = My.Resources._6
                Case "7"
                    Pic1.Image = My.Resources._7
                Case "8"
                    Pic1.Image = My.Resources._8
                Case "9"
                    Pic1.Image = My.Resources._9
            End Select

            Select Case Microsoft.VisualBasic.Right(hh, 1)
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Press handler for "minute down". It steps once right away so that a short click moves
    ''' exactly one minute, then starts Timer3 so that holding the button keeps stepping.
    ''' </summary>
    Private Sub ButtonX5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX5.MouseDown
        ' Switching Timer3 off first means the Enabled = True at the end starts it from a stopped
        ' state, even if it was still on from an earlier press.
        Timer3.Enabled = False
        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' Repeats the logic of Timer3_Tick, including the wrap from 0 to 59. Any change to the
        ' rule has to be made in both places.
        mm = mm - 1
        If mm = -1 Then mm = 59
        TextBox22.Text = hh + ":" + mm

        ' Redraws the minute digits the same way as Timer3_Tick, so the images match the text
        ' right after the press.
        If Len(mm) = 1 Then
            pic33.Image = My.Resources._0
            Select Case mm
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(mm, 1)
                Case "0"
                    pic33.Image = My.Resources._0
                Case "1"
                    pic33.Image = My.Resources._1
                Case "2"
                    pic33.Image = My.Resources._2
                Case "3"
                    pic33.Image = My.Resources._3
                Case "4"
                    pic33.Image = My.Resources._4
                Case "5"
                    pic33.Image = My.Resources._5
                Case "6"
                    pic33.Image = My.Resources._6
                Case "7"
                    pic33.Image = My.Resources._7
                Case "8"
                    pic33.Image = My.Resources._8
                Case "9"
                    pic33.Image = My.Resources._9
            End Select

            Select Case Microsoft.VisualBasic.Right(mm, 1)
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        End If

        ' From here on, Timer3_Tick repeats the step on each interval until ButtonX5_MouseUp.
        Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' Releasing the button ends the repeat. The last value written to TextBox22 stays as the
    ''' current choice.
    ''' </summary>
    Private Sub ButtonX5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX5.MouseUp
        Timer3.Enabled = False
    End Sub

    ''' <summary>
    ''' Press handler for "hour down". It makes one immediate step and then lets Timer4 repeat it
    ''' while the button is held.
    ''' </summary>
    Private Sub ButtonX3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX3.MouseDown
        ' Turned off before the step for the same reason as Timer3 in ButtonX5_MouseDown.
        Timer4.Enabled = False
        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' Matches Timer4_Tick. For example, "0" - 1 gives -1, which wraps to 23.
        hh = hh - 1
        If hh = -1 Then hh = 23
        TextBox22.Text = hh + ":" + mm

        If Len(hh) = 1 Then
            Pic1.Image = My.Resources._0
            Select Case hh
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(hh, 1)
                Case "0"
                    Pic1.Image = My.Resources._0
                Case "1"
                    Pic1.Image = My.Resources._1
                Case "2"
                    Pic1.Image = My.Resources._2
                Case "3"
                    Pic1.Image = My.Resources._3
                Case "4"
                    Pic1.Image = My.Resources._4
                Case "5"
                    Pic1.Image = My.Resources._5
                Case "6"
                    Pic1.Image = My.Resources._6
                Case "7"
                    Pic1.Image = My.Resources._7
                Case "8"
                    Pic1.Image = My.Resources._8
                Case "9"
                    Pic1.Image = My.Resources._9
            End Select

            Select Case Microsoft.VisualBasic.Right(hh, 1)
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        End If

        ' Repeats after this point come from Timer4_Tick.
        Timer4.Enabled = True

    End Sub

    ''' <summary>
    ''' Stops the hour-down repeat as soon as the button is released.
    ''' </summary>
    Private Sub ButtonX3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX3.MouseUp
        Timer4.Enabled = False
    End Sub


    ''' <summary>
    ''' Press handler for "minute up". It pairs with Timer1 in the same way the other buttons pair
    ''' with their timers.
    ''' </summary>
    Private Sub ButtonX4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX4.MouseDown
        Timer1.Enabled = False
        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' Same step as Timer1_Tick. "59" + 1 gives 60, which wraps to 0 and is drawn as 0 and 0.
        mm = mm + 1
        If mm = 60 Then mm = 0
        TextBox22.Text = hh + ":" + mm

        If Len(mm) = 1 Then
            pic33.Image = My.Resources._0
            Select Case mm
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(mm, 1)
                Case "0"
                    pic33.Image = My.Resources._0
                Case "1"
                    pic33.Image = My.Resources._1
                Case "2"
                    pic33.Image = My.Resources._2
                Case "3"
                    pic33.Image = My.Resources._3
                Case "4"
                    pic33.Image = My.Resources._4
                Case "5"
                    pic33.Image = My.Resources._5
                Case "6"
                    pic33.Image = My.Resources._6
                Case "7"
                    pic33.Image = My.Resources._7
                Case "8"
                    pic33.Image = My.Resources._8
                Case "9"
                    pic33.Image = My.Resources._9
            End Select

            Select Case Microsoft.VisualBasic.Right(mm, 1)
                Case "0"
                    Pic4.Image = My.Resources._0
                Case "1"
                    Pic4.Image = My.Resources._1
                Case "2"
                    Pic4.Image = My.Resources._2
                Case "3"
                    Pic4.Image = My.Resources._3
                Case "4"
                    Pic4.Image = My.Resources._4
                Case "5"
                    Pic4.Image = My.Resources._5
                Case "6"
                    Pic4.Image = My.Resources._6
                Case "7"
                    Pic4.Image = My.Resources._7
                Case "8"
                    Pic4.Image = My.Resources._8
                Case "9"
                    Pic4.Image = My.Resources._9
            End Select
        End If

        ' Timer1_Tick continues the step until ButtonX4_MouseUp.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Ends the minute-up repeat. The value shown at release is the one kept.
    ''' </summary>
    Private Sub ButtonX4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX4.MouseUp
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Press handler for "hour up". It makes one immediate step and then starts Timer2 to repeat
    ''' it.
    ''' </summary>
    Private Sub ButtonX2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX2.MouseDown
        Timer2.Enabled = False
        Dim ss As String = TextBox22.Text
        Dim mm As String = Microsoft.VisualBasic.Right(ss, Microsoft.VisualBasic.Len(ss) - (ss.IndexOf(":") + 1))
        Dim hh As String = Microsoft.VisualBasic.Left(ss, ss.IndexOf(":"))
        ' For example, "23" + 1 gives 24, which wraps to 0. The one-digit branch then draws 0 in
        ' Pic1 and 0 in Pic2.
        hh = hh + 1
        If hh = 24 Then hh = 0
        TextBox22.Text = hh + ":" + mm

        If Len(hh) = 1 Then
            Pic1.Image = My.Resources._0
            Select Case hh
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        Else
            Select Case Microsoft.VisualBasic.Left(hh, 1)
                Case "0"
                    Pic1.Image = My.Resources._0
                Case "1"
                    Pic1.Image = My.Resources._1
                Case "2"
                    Pic1.Image = My.Resources._2
                Case "3"
                    Pic1.Image = My.Resources._3
                Case "4"
                    Pic1.Image = My.Resources._4
                Case "5"
                    Pic1.Image = My.Resources._5
                Case "6"
                    Pic1.Image = My.Resources._6
                Case "7"
                    Pic1.Image = My.Resources._7
                Case "8"
                    Pic1.Image = My.Resources._8
                Case "9"
                    Pic1.Image = My.Resources._9
            End Select

            Select Case Microsoft.VisualBasic.Right(hh, 1)
                Case "0"
                    Pic2.Image = My.Resources._0
                Case "1"
                    Pic2.Image = My.Resources._1
                Case "2"
                    Pic2.Image = My.Resources._2
                Case "3"
                    Pic2.Image = My.Resources._3
                Case "4"
                    Pic2.Image = My.Resources._4
                Case "5"
                    Pic2.Image = My.Resources._5
                Case "6"
                    Pic2.Image = My.Resources._6
                Case "7"
                    Pic2.Image = My.Resources._7
                Case "8"
                    Pic2.Image = My.Resources._8
                Case "9"
                    Pic2.Image = My.Resources._9
            End Select
        End If
        ' Timer2_Tick repeats the step from here until ButtonX2_MouseUp.
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Ends the hour-up repeat.
    ''' </summary>
    Private Sub ButtonX2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonX2.MouseUp
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Ends a drag, so later pointer moves over Bar1 no longer shift the form, and restores the
    ''' normal cursor.
    ''' </summary>
    Private Sub Bar1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseUp
        drag = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Starts a drag and shows the move cursor as a cue. It records the press point that
    ''' Bar1_MouseMove measures against.
    ''' </summary>
    Private Sub Bar1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseDown
        drag = True
        Me.Cursor = Cursors.NoMove2D
        ' e.Location is relative to Bar1, not to the screen, so start is in Bar1's coordinates.
        start = e.Location
    End Sub

    Private Sub Bar1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseMove
        ' Adds the pointer's offset from the press point to the form's position. Bar1 moves along
        ' with the form, so after each move the pointer sits at start again and the next offset is
        ' only the newest motion. For example, a press at (10, 5) followed by a move to (14, 8)
        ' shifts the form by (4, 3).
        If drag Then Me.Location += e.Location - start
    End Sub

End Class
