''' <summary>
''' Splits the customers who bought in a date range into ten zones by their total spending, and
''' stores one summary row per zone. One connection is opened, and the overall sales total and the
''' distinct customer count are read first. Then the per-customer totals are read, largest first,
''' and gathered into zones of one tenth of the customers; each zone is inserted with its customer
''' count, amount, share of all sales and running share. The SQL is built per FileType: 0 and 1 use
''' #-wrapped date literals and the other types use quoted dates, with table, field and setting
''' values taken from module-level settings. When ModeFlag is 0, a finished run then updates trial
''' and license state.
''' </summary>
Module Module_Decile
    '*************************************************
    '*   デシル分析実行
    '*************************************************
    '                                                                           _0/08/08
    Function DecileAnalysis(ByVal dts As Date, ByVal dte As Date) As Short
        Dim cn As System.Data.Common.DbConnection
        ' com runs the scalar queries and then holds the open reader; com2 runs the INSERTs while
        ' that reader is still being read.
        Dim com, com2 As System.Data.Common.DbCommand
        Dim myReader As System.Data.Common.DbDataReader
        Dim sSQL As String
        ' iCount and iCnt both count rows in the current zone and are reset together when a zone
        ' closes.
        Dim iCount As Integer
        Dim dtDate As Date
        Dim iCnt As Integer
        ' iSum is the amount of the current zone only; iItems keeps the running amount over all
        ' zones read so far.
        Dim iSum As Integer
        Dim iSumAll As Integer
        Dim iItems As Integer
        Dim iZones As Integer
        ' iZoneNum counts zones written so far, so it doubles as the zone number of the next row.
        Dim iZoneNum As Integer
        Dim iTotalCid As Integer
        Dim douItemsRate As Double
        Dim douTotalRate As Double

        cn = Nothing
        'コネクションオブジェクト生成
        If FileType = CStr(40) Then
            cn = New System.Data.Odbc.OdbcConnection(setConnectionString())
            com = New System.Data.Odbc.OdbcCommand()
            com2 = New System.Data.Odbc.OdbcCommand()
        Else
            cn = New System.Data.OleDb.OleDbConnection(setConnectionString())
            com = New System.Data.OleDb.OleDbCommand()
            com2 = New System.Data.OleDb.OleDbCommand()
        End If

        ' 総売上数を算出
        '********************************************************************
        Select Case FileType
            ' Both ends of the range are excluded here, so purchases dated exactly dts or dte are
            ' left out of the total. The dates are turned into text by string concatenation, so
            ' their format follows the current culture.
            Case 0, 1
                sSQL = "SELECT Sum(" & MoneyField & ") " &
                       "FROM " & SubTableName & " " &
                       "WHERE " & DateField & ">#" & dts & "# And " & DateField & "<#" & dte & "#;"
            Case 20, 21
                sSQL = "SELECT Sum(" & MoneyField & ") " &
                       "FROM " & SubTableName & " " &
                       "WHERE " & DateField & ">'" & dts & "' And " & DateField & "<'" & dte & "'"
            Case 30
                sSQL = "SELECT Sum(" & MoneyField & ") " &
                       "FROM " & SubTableName & " " &
                       "WHERE " & DateField & ">'" & dts & "' And " & DateField & "<'" & dte & "'"
            Case 40, 41
                sSQL = "SELECT Sum(" & MoneyField & ") " &
                       "FROM " & SubTableName & " " &
                       "WHERE " & DateField & ">'" & dts & "' And " & DateField & "<'" & dte & "'"
            Case 50, 51
                sSQL = "SELECT Sum(" & MoneyField & ") " &
                       "FROM " & SubTableName & " " &
                       "WHERE " & DateField & ">'" & dts & "' And " & DateField & "<'" & dte & "'"
        End Select
        com.Connection = cn
        com2.Connection = cn
        cn.Open()
        com.CommandText = sSQL
        ' ExecuteScalar runs twice, once for the test and once for the value. SUM gives NULL when
        ' no rows match; in that case only a message is shown, and the function goes on with
        ' iSumAll still 0.
        If Not IsDBNull(com.ExecuteScalar()) Then
            ' The scalar is converted implicitly to Integer, so a total beyond the Integer range
            ' raises an overflow here.
            iSumAll = com.ExecuteScalar()
        Else
            MessageBox.Show("指定した期間に購買データがありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' 全会員数
        '********************************************************************
        Select Case FileType
            ' Counts customers by grouping on SubLinkField and counting the groups. This range
            ' includes both dts and dte, unlike the sum queries, so a customer who bought only on
            ' a boundary day is counted here but not in any zone row.
            Case 0, 1
                sSQL = "SELECT COUNT(T1." & SubLinkField & ") " &
                       "FROM (SELECT " & SubLinkField & " " &
                       "FROM " & SubTableName & " " &
                       "WHERE  " & DateField & " >=  #" & dts & "# AND " & DateField & " <=  #" & dte & "# " &
                       "GROUP BY " & SubLinkField & ") AS T1"
            Case 20, 21
                sSQL = "SELECT COUNT(T1." & SubLinkField & ") " &
                       "FROM (SELECT " & SubLinkField & " " &
                       "FROM " & SubTableName & " " &
                       "WHERE  " & DateField & " >=  '" & dts & "' AND " & DateField & " <=  '" & dte & "' " &
                       "GROUP BY " & SubLinkField & ") AS T1"
            ' This type writes the derived-table alias without AS; the other types write AS T1.
            Case 30
                sSQL = "SELECT COUNT(T1." & SubLinkField & ") " &
                       "FROM (SELECT " & SubLinkField & " " &
                       "FROM " & SubTableName & " " &
                       "WHERE  " & DateField & " >=  '" & dts & "' AND " & DateField & " <=  '" & dte & "' " &
                       "GROUP BY " & SubLinkField & ") T1"
            Case 40, 41
                sSQL = "SELECT COUNT(T1." & SubLinkField & ") " &
                       "FROM (SELECT " & SubLinkField & " " &
                       "FROM " & SubTableName & " " &
                       "WHERE  " & DateField & " >=  '" & dts & "' AND " & DateField & " <=  '" & dte & "' " &
                       "GROUP BY " & SubLinkField & ") AS T1"
            Case 50, 51
                sSQL = "SELECT COUNT(T1." & SubLinkField & ") " &
                       "FROM (SELECT " & SubLinkField & " " &
                       "FROM " & SubTableName & " " &
                       "WHERE  " & DateField & " >=  '" & dts & "' AND " & DateField & " <=  '" & dte & "' " &
                       "GROUP BY " & SubLinkField & ") AS T1"
        End Select
        com.CommandText = sSQL
        ' COUNT returns a number rather than NULL for no rows. On the NULL branch, the shared
        ' period dates are cleared and the function leaves with its default result of 0.
        If Not IsDBNull(com.ExecuteScalar()) Then
            iTotalCid = com.ExecuteScalar()
        Else
            MessageBox.Show("指定した期間に購買データがありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtStartDate = Nothing
            dtEndDate = Nothing
            Exit Function
        End If

        ' ゾーン件数算出（全体件数を10で割る)
        '********************************************************************
        iZones = Math.Max(iTotalCid \ 10, 1)

        'SQL文の生成
        '********************************************************************
        Select Case FileType
            ' iZones is the customer count divided by ten, rounded down, and at least 1. 95 customers
            ' give 9 per zone, and zone 10 takes the other 14. Results must come largest sum first so
            ' that zone 1 holds the top spenders.
            Case 0, 1
                ' Each row is one customer's total; the customer key is grouped on but not
                ' selected, because only the amounts are used.
                sSQL = "SELECT Sum(" & MoneyField & ") FROM " & SubTableName & " WHERE (" & DateField & " > #" & dts & "# And " & DateField & " < #" & dte & "#) GROUP BY " & SubLinkField & " ORDER BY Sum(" & MoneyField & ") DESC;"
            Case 20, 21
                sSQL = "SELECT Sum(" & MoneyField & ") FROM " & SubTableName & " WHERE (" & DateField & " > '" & dts & "' And " & DateField & " < '" & dte & "') GROUP BY " & SubLinkField & " ORDER BY Sum(" & MoneyField & ") DESC"
            Case 30
                sSQL = "SELECT Sum(" & MoneyField & ") FROM " & SubTableName & " WHERE (" & DateField & " > '" & dts & "' And " & DateField & " < '" & dte & "') GROUP BY " & SubLinkField & " ORDER BY Sum(" & MoneyField & ") DESC"
            Case 40, 41
                sSQL = "SELECT Sum(" & MoneyField & ") FROM " & SubTableName & " WHERE (" & DateField & " > '" & dts & "' And " & DateField & " < '" & dte & "') GROUP BY " & SubLinkField & " ORDER BY Sum(" & MoneyField & ") DESC"
            Case 50, 51
                sSQL = "SELECT Sum(" & MoneyField & ") FROM " & SubTableName & " WHERE (" & DateField & " > '" & dts & "' And " & DateField & " < '" & dte & "') GROUP BY " & SubLinkField & " ORDER BY Sum(" & MoneyField & ") DESC"
        End Select
        ' SQL文
        com.CommandText = sSQL
        ' The reader stays open for the whole loop, and the connection is shared with com2's
        ' inserts.
        myReader = com.ExecuteReader()

        ' Taken once, so every zone row of a run carries the same run date.
        dtDate = Date.Today()

        Do While myReader.Read()
            iCount = iCount + 1
            iCnt = iCnt + 1
            ' A NULL total stops reading altogether. That row has already been counted in iCount
            ' and iCnt, but adds nothing to the sums.
            If IsDBNull(myReader.Item(0)) Then
                Exit Do
            End If
            ' The value is added implicitly to Integer sums. iSum is reset per zone, while iItems
            ' is never reset.
            iSum = iSum + myReader.Item(0)
            iItems = iItems + myReader.Item(0)

            ' Nine zones close here at most; zone 10 takes the rest after the loop.
            If iCount = iZones And iZoneNum < 9 Then
                iCount = 0
                iZoneNum = iZoneNum + 1
                ' Both rates are percentages truncated to two decimals: an iSum of 1234 against an
                ' iSumAll of 5000 gives 0.2468 × 10000 = 2468, floored and divided by 100 = 24.68.
                ' douTotalRate does the same with the running amount, so it rises zone by zone.
                douItemsRate = Math.Floor(((iSum / iSumAll) * 10000)) / 100
                douTotalRate = Math.Floor(((iItems / iSumAll) * 10000)) / 100
                ' DB登録
                Select Case FileType
                    Case 0, 1
                        ' The row stores the setting Cid, the run date, the period, the zone
                        ' number, its customer count, its amount and both rates. Numbers and dates
                        ' become text by concatenation, so their format depends on the current
                        ' culture.
                        sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",#" & dtDate & "#,#" & dts & "#,#" & dte & "#," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                    Case 20, 21
                        sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                    Case 30
                        sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                    Case 40, 41
                        sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                    Case 50, 51
                        sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                End Select
                ' SQL文
                com2.CommandText = sSQL
                ' Each closed zone is written at once, before the next row is read.
                com2.ExecuteNonQuery()
                ' iItems and douTotalRate are deliberately left alone: the running total must
                ' carry into the next zone, and douTotalRate is recomputed before each use.
                iCnt = 0
                iSum = 0
                douItemsRate = 0
            End If
        Loop

        ' Zone 10 holds the customers left after the loop closed the ninth zone. It is written
        ' only when nine were closed (fewer than ten customers close fewer). For example, 95
        ' customers in zones of 9 leave 14 for this row.
        iZoneNum = iZoneNum + 1
        ' When every row was read without a NULL stop, iItems equals iSumAll (both use the same
        ' exclusive range), so the last total rate is floor(1 × 10000) / 100 = 100.
        douItemsRate = Math.Floor(((iSum / iSumAll) * 10000)) / 100
        douTotalRate = Math.Floor(((iItems / iSumAll) * 10000)) / 100

        ' １０件目
        If iZoneNum = 10 Then
            ' DB登録
            Select Case FileType
                Case 0, 1
                    ' Same row layout as the zone inserts in the loop, here for the leftover
                    ' customers.
                    sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",#" & dtDate & "#,#" & dts & "#,#" & dte & "#," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                Case 20, 21
                    sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                Case 30
                    sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                Case 40, 41
                    sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
                Case 50, 51
                    sSQL = "INSERT INTO " & DecileTableName & " (" & DecileSettingIDField & ", " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & ", " & DecileZoneField & ", " & DecileUCountField & ", " & DecileAmountField & ", " & DecileRateField & ", " & DecileTotalRateField & ") VALUES (" & Cid & ",'" & dtDate & "','" & dts & "','" & dte & "'," & iZoneNum & "," & iCnt & "," & iSum & "," & douItemsRate & "," & douTotalRate & ")"
            End Select
            ' SQL文
            com2.CommandText = sSQL
            com2.ExecuteNonQuery()
        End If
        ' The reader is closed before the connection it runs on.
        myReader.Close()
        cn.Close()
        ' トライアル用の実行回数カウントとテスト用でないなら停止フラグの設定ここから
        '********************************************************************
        If ModeFlag = 0 Then
            ' Runs only for ModeFlag 0. The license note is set only when setTrialLimitValue
            ' returns 0.
            ClassRegistry.setStateValue(1)
            If ClassRegistry.setTrialLimitValue() = 0 Then
                ClassLicense.setLicenseNote()
            End If
        End If
        ' The early exit after the customer count also leaves the result at 0, so callers get 0 on
        ' both paths.
        DecileAnalysis = 0
    End Function
End Module
