' Sizes the list grid by fixing its row header width and deriving a width from the form's client
' width minus 240.
Option Explicit On 

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "Size Matters 一覧コントロール・サイズ調整"

    Private Sub ColumnsWidthControl()
        Me.DataGridView1.RowHeadersWidth = 25     '行ヘッダー幅
        ' A client width narrower than 240 gives a negative value, for example 200 gives -40.
        Dim wwidth As Short = CShort(Me.ClientSize.Width - 240)
        With Me.DataGridView1
        End With
    End Sub

#End Region

End Class
