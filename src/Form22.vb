''' <summary>
''' 製造者情報: the manufacturer block a product's label shows when the product names none (Config4,
''' three "&lt;&gt;"-separated lines). The caller fills TextBox1-TextBox3 after Show; saving writes the
''' settings file.
''' </summary>
Public Class Form22

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' The same conversions as the other free-text fields: a comma would shift the label CSV's
            ' columns, "<>" the parts of Config4, and a line break would end the settings line.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox1.Text = Replace(Replace(TextBox1.Text, vbCr, ""), vbLf, "")
            TextBox2.Text = Replace(Replace(TextBox2.Text, vbCr, ""), vbLf, "")
            TextBox3.Text = Replace(Replace(TextBox3.Text, vbCr, ""), vbLf, "")

            Config4 = TextBox1.Text & "<>" & TextBox2.Text & "<>" & TextBox3.Text & "<>"
            ConfigData_Write()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
