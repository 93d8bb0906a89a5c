''' <summary>
''' A modal dialog that collects a numeric PIN. The OK button closes the dialog with DialogResult.OK
''' only when the box is not empty, and the caller then reads the entry through GetValue. As the
''' user types, TextChanged strips any non-digit characters and shows a warning, and Validating
''' keeps focus in the box while a non-digit remains.
''' </summary>
Public Class frmLoginSetting

    '表示する文字列
    Public TextBoxStr As String = Nothing

    ''' <summary>
    ''' An empty box keeps the dialog open with a warning, so the caller never gets OK together with
    ''' an empty PIN.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        'フォームが閉じた際にテキストボックスの入力値が取得されるので値チェックはここで行う
        If Not String.IsNullOrEmpty(TextBox1.Text) Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("暗証番号を入力してください", MsgBoxStyle.Exclamation, "＠dream")
        End If

    End Sub

    ''' <summary>
    ''' Returns the box's current text, which TextChanged has already reduced to digits.
    ''' </summary>
    Public Function GetValue() As String
        Return TextBox1.Text '読み込み
    End Function

    Private Sub FrmLoginSetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        Dim Character As String = String.Empty
        Dim Digits As String = String.Empty
        Dim NonDigitFound As Boolean = False
        Dim Caret As Integer = TextBox1.SelectionStart

        ' Rebuilds the text from its digits only; for example "12a3" gives "123" and raises the
        ' warning.
        For a = 1 To TextBox1.Text.Length
            Character = Mid(TextBox1.Text, a, 1)
            '比較
            Select Case Character
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Digits = Digits + Character
                Case Else
                    NonDigitFound = True '数字以外が含まれている
            End Select
        Next

        If NonDigitFound = True Then
            ' Assigning Text raises TextChanged again. That nested pass finds only digits and
            ' takes the Else branch, and then this outer pass sets the final caret.
            TextBox1.Text = Digits
            MsgBox("数字のみを入力してください", MsgBoxStyle.Exclamation, "＠dream")
            TextBox1.Focus()
            ' Moves the caret back one place, on the assumption that one character was just typed.
            ' For example, typing "a" after "12" leaves SelectionStart at 3, the text becomes
            ' "12", and the caret is set to 2.
            TextBox1.Select(Caret - 1, 0)
        Else
            TextBox1.Focus()
            TextBox1.Select(Caret, 0)
        End If

    End Sub
    ''' <summary>
    ''' Closes without assigning DialogResult in this handler.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting Cancel keeps focus in the box, so the user cannot leave it while a non-digit
    ''' remains.
    ''' </summary>
    Private Sub TextBox1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox1.Validating

        Dim Character As String = String.Empty
        Dim Digits As String = String.Empty

        For a = 1 To TextBox1.Text.Length
            Character = Mid(TextBox1.Text, a, 1)
            '比較
            Select Case Character
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Digits = Digits + Character
                Case Else
                    MsgBox("数字のみを入力してください", MsgBoxStyle.Exclamation, "＠dream")
                    e.Cancel = True
            End Select
        Next

    End Sub

End Class
