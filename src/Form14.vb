''' <summary>
''' 入力原材料・自家製原材料の検索 for Form13 (自家製原材料の修正・削除): finds an ingredient among the items of
''' Form13's recipe rows and puts it into the row that TextBox2 names, set by Form13's S buttons
''' (39 → ComboBox1 … 53 → ComboBox15). Button1 steps through the matches one question at a time;
''' Button2 lists them all in TreeView1, where a double-click picks one. The window stays open.
''' </summary>
Public Class Form14

    ''' <summary>The row of Form13 that TextBox2 names; Nothing for any other code.</summary>
    Private Function Row() As ComboBox
        Dim rows() As ComboBox = {Form13.ComboBox1, Form13.ComboBox2, Form13.ComboBox3, Form13.ComboBox4, Form13.ComboBox5,
                                  Form13.ComboBox6, Form13.ComboBox7, Form13.ComboBox8, Form13.ComboBox9, Form13.ComboBox10,
                                  Form13.ComboBox11, Form13.ComboBox12, Form13.ComboBox13, Form13.ComboBox14, Form13.ComboBox15}
        Dim code As Integer
        If Integer.TryParse(TextBox2.Text, code) AndAlso code >= 39 AndAlso code <= 53 Then
            Return rows(code - 39)
        End If
        Return Nothing
    End Function

    ''' <summary>Asks about each match in turn: Yes puts it into the row, No goes on, Cancel stops.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        KensakuTsugi(Form13.ComboBox1.Items, TextBox1.Text, AddressOf Row)
    End Sub

    ''' <summary>Lists every match in TreeView1.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        KensakuIchiran(TreeView1, Form13.ComboBox1.Items, TextBox3.Text)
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

    Private Sub Form14_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' デスクトップのサイズの方が小さい場合
        If SystemInformation.WorkingArea.Width < Me.Width Or SystemInformation.WorkingArea.Height < Me.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

End Class
