''' <summary>
''' Top-level menu whose fourteen buttons each open the sub-menu form with the category code
''' matching the button's number, from "1" to "14". All the buttons go through showFrm, which hides
''' this menu while the sub-menu is shown modally and brings it back once the sub-menu closes.
''' Pressing Escape closes the menu.
''' </summary>
Public Class frmMenuTest

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        showFrm("1")
    End Sub
    ''' <summary>
    ''' The code is passed as a string, so "10" stays the text "10" rather than becoming a number.
    ''' It is handed to the child before init runs.
    ''' </summary>
    Public Sub showFrm(ByVal strCat As String)
        Dim f As New frmSubMenuTest()
        f.setStrCategoryCode(strCat)
        f.init()
        Me.Hide()
        ' ShowDialog blocks here until the sub-menu closes, so the lines below run only after the
        ' user leaves it.
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' before this menu reappears.
        f.Dispose()
        Me.Show()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        showFrm("2")
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        showFrm("3")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        showFrm("4")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        showFrm("5")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        showFrm("6")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        showFrm("7")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        showFrm("8")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        showFrm("9")
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        showFrm("10")
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        showFrm("11")
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        showFrm("12")
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        showFrm("13")
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        showFrm("14")
    End Sub

    Private Sub frmMenuTest_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Escape is 27, so Chr gives the Escape character that KeyChar holds when that key is
        ' pressed.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
End Class
