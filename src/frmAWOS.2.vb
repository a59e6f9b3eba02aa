' Lets the user drag the borderless-style window by its body and keeps the form open on a close
' request while lvwLines is showing. MouseDown records the cursor's offset in the shared drag,
' mousex and mousey fields, MouseMove repositions the form by that offset, and MouseUp ends the
' drag.
Partial Public Class frmAWOS
    Inherits System.Windows.Forms.Form

    Private Sub frmAWOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lvwLines.Visible = True Then
            lvwLines.Visible = False
            ' The first close request only hides the list, so a second one is needed to close the
            ' form.
            e.Cancel = True ' Do not exit the app
        End If
    End Sub

#Region "move window, beh!"


    Private Sub frmAWOS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        drag = True
        ' Cursor at X 500 with Left 400 gives mousex 100, so moving the cursor to 650 puts Left at
        ' 550 and keeps the same grab point.
        mousex = System.Windows.Forms.Cursor.Position.X - Me.Left
        mousey = System.Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub
    Private Sub frmAWOS_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If drag Then
            Me.Top = System.Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = System.Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub frmAWOS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        drag = False
    End Sub

#End Region


#Region "Load form"

    Private Sub frmAWOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSettings(False)
        SetupAWOS()
    End Sub

#End Region


End Class
