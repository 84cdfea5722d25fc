''' <summary>
''' 入力原材料・自家製原材料の検索 for Form12 (自家製原材料の登録): finds an ingredient among the items of
''' Form12's recipe rows and puts it into the row that TextBox2 names, set by Form12's S buttons
''' (38 → ComboBox1 … 52 → ComboBox15). Button1 steps through the matches one question at a time;
''' Button2 lists them all in TreeView1, where a double-click picks one. The window stays open.
''' </summary>
Public Class Form15

    ''' <summary>The row of Form12 that TextBox2 names; Nothing for any other code.</summary>
    Private Function Row() As ComboBox
        Dim rows() As ComboBox = {Form12.ComboBox1, Form12.ComboBox2, Form12.ComboBox3, Form12.ComboBox4, Form12.ComboBox5,
                                  Form12.ComboBox6, Form12.ComboBox7, Form12.ComboBox8, Form12.ComboBox9, Form12.ComboBox10,
                                  Form12.ComboBox11, Form12.ComboBox12, Form12.ComboBox13, Form12.ComboBox14, Form12.ComboBox15}
        Dim code As Integer
        If Integer.TryParse(TextBox2.Text, code) AndAlso code >= 38 AndAlso code <= 52 Then
            Return rows(code - 38)
        End If
        Return Nothing
    End Function

    ''' <summary>Asks about each match in turn: Yes puts it into the row, No goes on, Cancel stops.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        KensakuTsugi(Form12.ComboBox1.Items, TextBox1.Text, AddressOf Row)
    End Sub

    ''' <summary>Lists every match in TreeView1.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        KensakuIchiran(TreeView1, Form12.ComboBox1.Items, TextBox3.Text)
    End Sub

    ''' <summary>Puts the double-clicked item into the row.</summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Try
            If Row() IsNot Nothing Then
                Row().SelectedItem = e.Node.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form15_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' デスクトップのサイズの方が小さい場合
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
