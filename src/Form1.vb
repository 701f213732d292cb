''' <summary>
''' Routes the main window's events to its helper routines: loading and Clear both run ClearText,
''' Calculate runs GetData and then Calculate, Save runs Save, and leaving either TextBox4 or
''' TextBox5 runs FormatText2.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClearText()
    End Sub

    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        ' GetData runs first so that the calculation uses the boxes' current text; the tests show
        ' that an emptied box then counts as 0.
        GetData()
        Calculate()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ClearText()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Save()
    End Sub

    Private Sub TextBox4_Leave(sender As Object, e As EventArgs) Handles TextBox4.Leave, TextBox5.Leave
        FormatText2()
    End Sub
End Class
