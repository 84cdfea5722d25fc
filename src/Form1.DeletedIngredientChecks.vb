Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 削除原材料・自家製原材料使用製品: lists in Form16 the products whose dough (field 5) or filling
    ''' (field 10) recipe names an ingredient that no raw-material or home-made record holds any more,
    ''' as "ID,name▼", in the order of Form1.ListBox1. Nothing is written.
    ''' </summary>
    Private Sub Item_Load_Include_Deleted_Check()
        Try
            Dim IngKeys As List(Of String) = Deleted_Check_IngKeys()
            Dim Keyed As New List(Of String)
            Dim Rest As New List(Of String)
            If My.Computer.FileSystem.FileExists(File2) Then
                Dim n As Integer = FreeFile()
                Try
                    FileOpen(n, File2, OpenMode.Input)
                    Do Until EOF(n)
                        Dim fields() As String = Split(LineInput(n), ",")
                        If Deleted_Check_Names_Deleted(fields(5), IngKeys) Or Deleted_Check_Names_Deleted(fields(10), IngKeys) Then
                            If fields(2) <> "" Then
                                Keyed.Add(fields(2) & "," & fields(0) & "," & fields(1))
                            Else
                                Rest.Add(fields(2) & "," & fields(0) & "," & fields(1))
                            End If
                        End If
                    Loop
                Finally
                    FileClose(n)
                End Try
            End If

            ' A window still open from an earlier check is closed and a new one filled: clearing its
            ' list would leave its selection handler without an item.
            Keyed.Sort(StringComparer.CurrentCulture)
            Form16.Close()
            For Each s As String In Keyed.Concat(Rest)
                Dim a() As String = Split(s, ",")
                Form16.ListBox1.Items.Add(a(1) & "," & a(2) & "▼")
            Next

            If Form16.ListBox1.Items.Count = 0 Then
                MsgBox("削除された原材料・自家製原材料を使用している製品はありません。", vbInformation, "お知らせ")
            Else
                Form16.Show()
                Form16.Activate()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 削除原材料・自家製原材料使用自家製原材料: lists in Form17 the home-made ingredients whose recipe
    ''' (field 5) names an ingredient that no record holds any more, as "ID,name" &amp; JikaAddWord &amp; "▼",
    ''' in the order of Form1.ListBox2. Nothing is written.
    ''' </summary>
    Private Sub Genzairyo_Load_Include_Deleted_Check()
        Try
            Dim IngKeys As List(Of String) = Deleted_Check_IngKeys()
            Dim Keyed As New List(Of String)
            Dim Rest As New List(Of String)
            If My.Computer.FileSystem.FileExists(File6) Then
                Dim n As Integer = FreeFile()
                Try
                    FileOpen(n, File6, OpenMode.Input)
                    Do Until EOF(n)
                        Dim fields() As String = Split(LineInput(n), ",")
                        If Deleted_Check_Names_Deleted(fields(5), IngKeys) Then
                            If fields(2) <> "" Then
                                Keyed.Add(fields(2) & "," & fields(0) & "," & fields(1))
                            Else
                                Rest.Add(fields(2) & "," & fields(0) & "," & fields(1))
                            End If
                        End If
                    Loop
                Finally
                    FileClose(n)
                End Try
            End If

            ' A window still open from an earlier check is closed and a new one filled: clearing its
            ' list would leave its selection handler without an item.
            Keyed.Sort(StringComparer.CurrentCulture)
            Form17.Close()
            For Each s As String In Keyed.Concat(Rest)
                Dim a() As String = Split(s, ",")
                Form17.ListBox1.Items.Add(a(1) & "," & a(2) & JikaAddWord & "▼")
            Next

            If Form17.ListBox1.Items.Count = 0 Then
                MsgBox("削除された原材料・自家製原材料を使用している自家製原材料はありません。", vbInformation, "お知らせ")
            Else
                Form17.Show()
                Form17.Activate()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>"ID,name" of every raw-material (File) and home-made (File6) record.</summary>
    Private Function Deleted_Check_IngKeys() As List(Of String)
        Dim IngKeys As New List(Of String)
        For Each DataFile As String In {File, File6}
            If My.Computer.FileSystem.FileExists(DataFile) Then
                Dim n As Integer = FreeFile()
                Try
                    FileOpen(n, DataFile, OpenMode.Input)
                    Do Until EOF(n)
                        Dim fields() As String = Split(LineInput(n), ",")
                        IngKeys.Add(fields(0) & "," & fields(1))
                    Loop
                Finally
                    FileClose(n)
                End Try
            End If
        Next
        Return IngKeys
    End Function

    ''' <summary>
    ''' True when a recipe ("&lt;&gt;" between entries, "#" between ID, name, amounts) has an entry whose ID
    ''' and name match no record: the rule of the pages, where such an entry shows as deleted and an
    ''' empty entry is skipped.
    ''' </summary>
    Private Function Deleted_Check_Names_Deleted(ByVal Haigo As String, ByVal IngKeys As List(Of String)) As Boolean
        If Haigo = "" Then Return False
        For Each Entry As String In Split(Haigo, "<>")
            If Entry = "" Then Continue For
            Dim Parts() As String = Split(Entry, "#")
            Dim Name As String = ""
            If Parts.Length > 1 Then Name = Parts(1)
            If IngKeys.Contains(Parts(0) & "," & Name) = False Then Return True
        Next
        Return False
    End Function

End Class
