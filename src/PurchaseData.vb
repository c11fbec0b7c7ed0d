' Shows one selected record's purchase history in a form, with a summary line and a detail grid.
' On load, PurchaseDataDisplay builds two SQL strings from FileType, the field and table names and
' SelectID. It opens an ODBC or OLE DB connection. The summary query fills the customer name,
' count and total labels, and the detail query fills dtSetP, which is bound to DataGridView1.
Option Explicit On
Imports System.Data

Public Class PurchaseData

    ''' <summary>
    ''' The form keeps this DataSet between calls and reuses its "Purchase" table. Each display
    ''' clears it and fills it again.
    ''' </summary>
    Dim dtSetP As New DataSet("Purchase")

    Private Sub PurchaseDataDisplay()
        Dim dtAdapterP As Common.DbDataAdapter
        Dim cmdP As Common.DbCommand
        Dim cnP As Common.DbConnection
        Dim rdP As Common.DbDataReader
        Dim sqlDetailString As String = Nothing
        Dim sqlCustomerString As String = Nothing

        ' The detail query lists the date and money of every row whose SubLinkField equals
        ' SelectID, newest first. The summary query joins to the main table and groups by customer
        ' name. If FileType matches no case, both strings stay Nothing.
        Select Case FileType
            Case "0", "1", "20", "21"
                sqlDetailString = _
                  "SELECT " & DateField & ", " + MoneyField + _
                  " FROM " & SubTableName & _
                  " WHERE " & SubLinkField & "=" & SelectID & _
                  " ORDER BY " & DateField & " DESC;"

                sqlCustomerString = _
                  "SELECT " & CustomerNameField + ", Count(*), Sum(" & MoneyField & ")" & _
                  " FROM " & SubTableName & " INNER JOIN " & MainTableName & _
                  " ON " & SubTableName & "." + SubLinkField + " = " & MainTableName & "." & MainLinkField & _
                  " WHERE " & SubTableName & "." + SubLinkField + "=" & SelectID & _
                  " GROUP BY " & CustomerNameField & ";"

            Case "30"
                sqlDetailString = _
                  "SELECT " & DateField & ", " & MoneyField & _
                  " FROM " & SubTableName & _
                  " WHERE " & SubLinkField & "=" & SelectID & _
                  " ORDER BY " & DateField & " DESC;"

                sqlCustomerString = _
                  "SELECT " & CustomerNameField + ", Count(*), Sum(" & MoneyField + ")" & _
                  " FROM " & SubTableName & " INNER JOIN " & MainTableName & _
                  " ON " & SubTableName & "." + SubLinkField + " = " & MainTableName & "." & MainLinkField & _
                  " WHERE " & SubTableName & "." + SubLinkField + "=" & SelectID & _
                  " GROUP BY " & CustomerNameField + ";"

            ' The branches build the same text. The only difference is that the "40", "41", "50"
            ' and "51" branches leave off the trailing semicolon.
            Case "40", "41"
                sqlDetailString = _
                  "SELECT " & DateField + ", " + MoneyField + _
                  " FROM " & SubTableName & _
                  " WHERE " & SubLinkField + "=" & SelectID & _
                  " ORDER BY " & DateField & " DESC"

                sqlCustomerString = _
                  "SELECT " + CustomerNameField + ", Count(*), Sum(" & MoneyField + ")" & _
                  " FROM " & SubTableName & " INNER JOIN " & MainTableName & _
                  " ON " & SubTableName & "." & SubLinkField & " = " & MainTableName & "." & MainLinkField & _
                  " WHERE " & SubTableName & "." & SubLinkField & "=" & SelectID & _
                  " GROUP BY " + CustomerNameField

            Case "50", "51"
                sqlDetailString = _
                    "SELECT " & DateField & ", " & MoneyField & _
                    " FROM " & SubTableName & _
                    " WHERE " & SubLinkField & "=" & SelectID & _
                    " ORDER BY " & DateField & " DESC"

                sqlCustomerString = _
                    "SELECT " + CustomerNameField + ", Count(*), Sum(" & MoneyField & ")" & _
                    " FROM " & SubTableName & " INNER JOIN " & MainTableName & _
                    " ON " & SubTableName & "." + SubLinkField & " = " & MainTableName & "." + MainLinkField & _
                    " WHERE " & SubTableName & "." + SubLinkField + "=" & SelectID & _
                    " GROUP BY " + CustomerNameField
        End Select

        cnP = Nothing
        ' Only FileType "40" uses ODBC. Every other value, "41" included, uses OLE DB, and the
        ' adapter below follows the same choice.
        If FileType = "40" Then
            cnP = New Odbc.OdbcConnection(setConnectionString)
            cmdP = New Odbc.OdbcCommand
        Else
            cnP = New OleDb.OleDbConnection(setConnectionString)
            cmdP = New OleDb.OleDbCommand
        End If

        Try
            cmdP.Connection = cnP
            cnP.Open()
            cmdP.CommandText = sqlCustomerString
            rdP = cmdP.ExecuteReader

            ' Each grouped row overwrites the labels, so the last customer name returned wins.
            ' With no rows, the labels keep their previous text. A count of 1234 shows as
            ' "1,234回".
            Do While rdP.Read
                CustomerName.Text = rdP.GetString(0)
                PurchaseCount.Text = rdP.GetInt32(1).ToString("#,0") + "回"
                PurchaseTotal.Text = rdP.GetDouble(2).ToString("#,0") + "円"
            Loop
            ' This clears earlier rows so that repeated calls don't stack up duplicates in the
            ' grid.
            dtSetP.Clear()
            If FileType = "40" Then
                dtAdapterP = New Odbc.OdbcDataAdapter(sqlDetailString, CType(cnP, Odbc.OdbcConnection))
            Else
                dtAdapterP = New OleDb.OleDbDataAdapter(sqlDetailString, CType(cnP, OleDb.OleDbConnection))
            End If
            ' Fill creates the "Purchase" table on first use. Its column order follows the SELECT:
            ' the date is column 0 and the money is column 1, which the header and width settings
            ' below rely on.
            dtAdapterP.Fill(dtSetP, "Purchase")
            DataGridView1.DataSource = dtSetP.Tables("Purchase")
            DataGridView1.RowHeadersWidth = 20
            DataGridView1.Columns(0).HeaderText = "購買日"
            DataGridView1.Columns(1).HeaderText = "購買金額"
            DataGridView1.Columns(0).Width = 130
            DataGridView1.Columns(1).Width = 80
            DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' "#,0" rounds to a whole number and groups thousands, so 12345.6 displays as
            ' "12,346".
            DataGridView1.Columns(1).DefaultCellStyle.Format = "#,0"

            cnP.Close()
        Catch ex As Exception
            ' Any exception from the Try block, whether from the connection, a query or a grid
            ' column, is shown in full text in a message box instead of ending the program.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub PurchaseData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The data loads once, when the form first appears.
        PurchaseDataDisplay()
    End Sub


    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
