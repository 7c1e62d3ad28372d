''' <summary>
''' Shows a fixed licence notice and offers two ways to close it. Each time the form is shown,
''' Form_MSG_Shown builds the notice as one string of framed text rows and assigns it to
''' NoticeLabel. Button1 closes only this form, while Button2 first calls Close on GARVEVEL_APP and
''' then closes this form.
''' </summary>
Public Class AgreementForm

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Nothing else is closed here, unlike Button2.
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Disagreeing closes GARVEVEL_APP before this dialog.
        GARVEVEL_APP.Close()
        Me.Close()
    End Sub

    Private Sub Form_MSG_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Frame rows are 79 characters wide. blankLine is 2 + 75 + 2 = 79 characters as well, so
        ' the border rows and empty rows line up.
        Dim starLine As String = New String("*"c, 79)
        Dim blankLine As String = "**" & Space(75) & "**"

        ' Each text row is padded with Space(n) to reach 79 characters. For example, the title row
        ' has 6 leading characters, 41 characters of title text, 29 spaces and the closing two
        ' asterisks: 6 + 41 + 29 + 2 = 79. If any row's text changes, its padding must be
        ' recalculated, or that row's right border shifts out of line in a fixed-width font.
        Dim agreementText As String = starLine & vbCrLf & _
            starLine & vbCrLf & _
            blankLine & vbCrLf & _
            "**    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)" & Space(29) & "**" & vbCrLf & _
            "**    Copyright (C) <2018>  <JOHN Q. SAMPLE>" & Space(33) & "**" & vbCrLf & _
            blankLine & vbCrLf & _
            "**    !!! FREE FOR NONPROFIT USE ONLY !!!" & Space(36) & "**" & vbCrLf & _
            "**    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!" & Space(24) & "**" & vbCrLf & _
            blankLine & vbCrLf & _
            "**    This software and hardware are free: you can redistribute them and/or" & Space(2) & "**" & vbCrLf & _
            "**    modify them under the terms of the GNU General Public License as" & Space(7) & "**" & vbCrLf & _
            "**    published by the Free Software Foundation, either version 3 of the" & Space(5) & "**" & vbCrLf & _
            "**    License, or (at your option) any later version." & Space(24) & "**" & vbCrLf & _
            blankLine & vbCrLf & _
            "**    This program and hardware are distributed in the hope that they will" & Space(3) & "**" & vbCrLf & _
            "**    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty" & Space(1) & "**" & vbCrLf & _
            "**    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the" & Space(8) & "**" & vbCrLf & _
            "**    GNU General Public License for more details." & Space(27) & "**" & vbCrLf & _
            blankLine & vbCrLf & _
            "**    You should have received a copy of the GNU General Public License" & Space(6) & "**" & vbCrLf & _
            "**    along with this program.  If not, see < http://www.gnu.org/licenses/ >" & Space(1) & "**" & vbCrLf & _
            blankLine & vbCrLf & _
            "** JOHN Q. SAMPLE" & Space(60) & "**" & vbCrLf & _
            "** js@mail.example" & Space(59) & "**" & vbCrLf & _
            "** www.hobby.example" & Space(57) & "**" & vbCrLf & _
            "** www.blog.hobby.example" & Space(52) & "**" & vbCrLf & _
            blankLine & vbCrLf & _
            starLine & vbCrLf & _
            starLine & vbCrLf & _
            blankLine & vbCrLf & _
            blankLine & vbCrLf & _
            blankLine & vbCrLf & _
            blankLine & vbCrLf & _
            starLine & vbCrLf & _
            starLine & vbNullChar

        ' This replaces the designer's resource text for NoticeLabel on every Shown, so edits to
        ' that resource never appear.
        NoticeLabel.Text = agreementText
    End Sub

End Class
