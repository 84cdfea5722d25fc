' Part of a Windows Forms form: the constructor builds the designer's controls, and Dispose
' releases the designer's component container before the base form cleans up. The fields are
' per-instance state; the integer counters start at zero.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base Dispose runs even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization, and
            ' only if a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim StrBuff As String
    Dim StrBuff2 As String
    Dim IncaseDelledButSomething As Integer
    Dim IncaseDelledButSomething2 As Integer
    Dim PreIngCheck As Integer
    Dim IngStrBuff As String
    Dim IngCheck As Integer = 0
    Dim IngPriceCheck As Integer = 0
    Dim IngCaloryCheck As Integer = 0
    Dim IngFatCheck As Integer = 0
    Dim IngSeniCheck As Integer = 0
    Dim IngShioCheck As Integer = 0
    Dim IngTanpakuCheck As Integer = 0
    Dim IngTansuiCheck As Integer = 0
    Dim IngYobi1Check As Integer = 0
    Dim IngYobi2Check As Integer = 0
    Dim IngYobi3Check As Integer = 0

    ''' <summary>
    ''' These start as empty strings rather than Nothing.
    ''' </summary>
    Dim HaigoShow As String = ""
    Dim Haigo2Show As String = ""
    Dim HaigoAll As Double
    Dim Genka1 As Double
    Dim Write_ID2 As String
    Dim PreStrBuff As String
    ''' <summary>
    ''' The As clause applies to every name, so all six are String fields.
    ''' </summary>
    Dim ID, ID2, NewFileText, Attayo, Haigo, Haigo2 As String
    Dim PERORG As String

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
