''' <summary>
''' Fills NoticeLabel with a fixed 79-column bordered text each time the form appears, and offers
''' two buttons: one only closes this dialog, the other closes GARVEVEL_APP and then this dialog.
''' GARVEVEL_APP opens it modally from its own Shown handler and closes itself unless the dialog
''' answers OK.
''' </summary>
Public Class DisclaimerForm

    ''' <summary>
    ''' Closing here leaves GARVEVEL_APP open; only the other button shuts it down.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' GARVEVEL_APP is told to close while this dialog is still on screen, and Me.Close then
        ' ends the modal ShowDialog call.
        GARVEVEL_APP.Close()
        Me.Close()
    End Sub
    Private Sub Form_MSG_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim noticeText As String
        ' Each row is padded to 79 characters with the pattern two stars, text, Space(n), two
        ' stars. The licence row ending in "License" is 6 + 61 + 10 + 2 = 79, so rewording any row
        ' means recounting its Space value, or the borders stop lining up. The last row ends in
        ' Chr(0) instead of a line break.
        noticeText = StrDup(79, "*") & vbCrLf &
            StrDup(79, "*") & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)" & Space(29) & "**" & vbCrLf &
            "**    Copyright (C) <2018>  <JOHN DOE>" & Space(39) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**    !!! FREE FOR NONPROFIT USE ONLY !!!" & Space(36) & "**" & vbCrLf &
            "**    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!" & Space(24) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**    This software and hardware are free: you can redistribute them and/or" & Space(2) & "**" & vbCrLf &
            "**    modify them under the terms of the GNU General Public License" & Space(10) & "**" & vbCrLf &
            "**    published by the Free Software Foundation, either version 3 of the" & Space(5) & "**" & vbCrLf &
            "**    License, or (at your option) any later version." & Space(24) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**    This program and hardware are distributed in the hope that they will" & Space(3) & "**" & vbCrLf &
            "**    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty" & Space(1) & "**" & vbCrLf &
            "**    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the" & Space(8) & "**" & vbCrLf &
            "**    GNU General Public License for more details." & Space(27) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**    You should have received a copy of the GNU General Public License" & Space(6) & "**" & vbCrLf &
            "**    along with this program.  If not, see < http://www.gnu.org/licenses/ >" & Space(1) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "** JOHN DOE" & Space(66) & "**" & vbCrLf &
            "** johndoe@mail.example" & Space(54) & "**" & vbCrLf &
            "** www.maker.example" & Space(57) & "**" & vbCrLf &
            "** www.blog.maker.example" & Space(52) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            StrDup(79, "*") & vbCrLf &
            StrDup(79, "*") & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            "**" & Space(75) & "**" & vbCrLf &
            StrDup(79, "*") & vbCrLf &
            StrDup(79, "*") & vbNullChar
        ' Because this runs on every Shown, it replaces whatever text the designer gave
        ' NoticeLabel.
        NoticeLabel.Text = noticeText
    End Sub
End Class
