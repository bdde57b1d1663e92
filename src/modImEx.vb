Imports System.Reflection

''' <summary>
''' Moves data between the local SQL database and the ServiceImEx SOAP web service, with reflection
''' over the service's generated types turning objects into SQL text and query rows back into
''' objects. imex_Import pulls master data and pending documents table by table: rows are packed
''' into a UNION ALL derived table, new keys are inserted with an anti-join, existing keys are
''' updated with a join, and child tables are deleted and reinserted per parent. imex_Export and
''' imex_ExportSOH read posted rows that have not yet been exported, send them in header/detail
''' lists, and stamp the rows the service reports as accepted, so the next read skips them. Every
''' section sits in its own Try block, so one failing table is logged and the run goes on to the
''' next. All SQL is built by string concatenation, with pc_StrToSQL rendering the values.
''' </summary>
Module modImEx
    ''' <summary>
    ''' Marker written into a table's export-file column by imex_UpdateExport. A non-NULL value
    ''' there takes the row out of later imex_SelectHeader reads.
    ''' </summary>
    Public EXP_WEBSERVICE As String = "WEBSERVICE"
    ''' <summary>
    ''' Time of the last stock-on-hand export attempt, used to space runs of imex_ExportSOH at least
    ''' three hours apart. It starts as Nothing, which for Date is the minimum date, so the first
    ''' call in a process always runs.
    ''' </summary>
    Public lastExportSOH As Date = Nothing
    ''' <summary>
    ''' Builds the comma-separated column list for SELECT and INSERT from the readable properties of
    ''' obj's runtime type. Example: readable properties Code, ID and Name give "Code,Name", because
    ''' ID is skipped.
    ''' </summary>
    Private Function imex_SQLFields(ByRef obj As Object) As String
        Dim s As String = ""
        Dim info As PropertyInfo
        ' imex_SQLValues, imex_SQLUpdateFields and imex_FillData filter the same GetProperties
        ' walk with the same names. That shared walk is what lines a column list up with a value
        ' list built from another object of the same type.
        For Each info In obj.GetType().GetProperties
            ' Key, identity and export-tracking properties are never named in generated SQL. This
            ' keeps the local identity and export-status columns out of both inserts and selects.
            If info.CanRead = True _
            And info.Name <> "EntityKey" _
            And info.Name <> "ID" _
            And info.Name <> "IDDetail" _
            And info.Name <> "ExportedFileNo" _
            And info.Name <> "ExportedFileNo2" _
            And info.Name <> "ExportedRcvFileNo" _
            And info.Name <> "UploadDateTime" Then
                ' The empty-string check puts a comma before every name except the first.
                s &= IIf(s = "", "", ",") & info.Name
            End If
        Next
        Return s
    End Function
    ''' <summary>
    ''' Builds the SET list for imex_UpdateJoin, pairing each column with the same-named column of
    ''' the derived table alias a. The one or two key fields are also left out, because they are the
    ''' join condition and must not be rewritten.
    ''' </summary>
    Private Function imex_SQLUpdateFields(ByRef obj As Object, Optional pk1 As String = "", Optional pk2 As String = "") As String
        Dim s As String = ""
        Dim info As PropertyInfo
        For Each info In obj.GetType().GetProperties
            If info.CanRead = True _
            And info.Name <> "EntityKey" _
            And info.Name <> "ID" _
            And info.Name <> "IDDetail" _
            And info.Name <> "ExportedFileNo" _
            And info.Name <> "ExportedFileNo2" _
            And info.Name <> "ExportedRcvFileNo" _
            And info.Name <> "UploadDateTime" _
            And info.Name <> pk1 _
            And info.Name <> pk2 Then
                ' Example: properties ItemID, Name and Price with pk1 = "ItemID" give "Name =
                ' a.Name,Price = a.Price".
                s &= IIf(s = "", "", ",") & info.Name & " = a." & info.Name
            End If
        Next
        Return s
    End Function
    ''' <summary>
    ''' Renders one object as the body of a SELECT row. Each value becomes an SQL literal aliased
    ''' with its property name, so a UNION ALL of such rows forms a derived table whose column names
    ''' match imex_SQLFields.
    ''' </summary>
    Private Function imex_SQLValues(ByRef obj As Object) As String
        Dim s As String
        Dim sv As String = ""
        Dim info As PropertyInfo
        For Each info In obj.GetType().GetProperties
            If info.CanRead = True _
            And info.Name <> "EntityKey" _
            And info.Name <> "ID" _
            And info.Name <> "IDDetail" _
            And info.Name <> "ExportedFileNo" _
            And info.Name <> "ExportedFileNo2" _
            And info.Name <> "ExportedRcvFileNo" _
            And info.Name <> "UploadDateTime" Then
                ' pc_StrToSQL turns the property value into SQL literal text. A Nothing result is
                ' written as the keyword NULL, so the column is present in every row with no
                ' value.
                s = pc_StrToSQL(info.GetValue(obj, Nothing))
                If IsNothing(s) Then s = "NULL"
                ' Each item is "<literal> <PropertyName>", so the alias gives the derived-table
                ' column the same name as the target column. imex_UpdateJoin depends on this when
                ' it writes a.<name>.
                sv &= IIf(sv = "", "", ",") & s & " " & info.Name
            End If
        Next
        Return sv
    End Function
    ''' <summary>
    ''' Returns the newest UpdateDate in tableName, optionally only for rows whose branchCol equals
    ''' branchId. The caller passes this as the "changed since" point to the service.
    ''' </summary>
    Public Function imex_GetLastUpdate1(ByVal tableName As String, Optional branchId As String = "", Optional branchCol As String = "BranchID") As Date
        Dim ds As DataSet
        Dim strSQL = "SELECT MAX(UpdateDate) UpdateDate FROM " & tableName
        ' The branch filter is added only when branchId is non-empty. With an empty branchId the
        ' maximum covers the whole table.
        If branchId <> "" Then
            strSQL &= " WHERE " & branchCol & " = " & pc_StrToSQL(branchId)
        End If
        ds = da_GetDS(strSQL)
        ' MAX over an empty table or over only NULL dates gives DBNull. That case returns Nothing,
        ' which becomes the minimum Date value, so a later service call asks for everything.
        Return IIf(IsDBNull(ds.Tables(0).Rows(0).Item("UpdateDate")), Nothing, ds.Tables(0).Rows(0).Item("UpdateDate"))

    End Function
    ''' <summary>
    ''' Like imex_GetLastUpdate1, but uses the later of MAX(EntryDate) and MAX(UpdateDate). Rows
    ''' that were created but never updated still move the point forward. It has no branch filter.
    ''' </summary>
    Public Function imex_GetLastUpdate2(tableName As String) As Date
        Dim ds As DataSet
        ' The inner UNION ALL gives two one-row results, and the outer MAX picks the larger.
        ' Because MAX ignores NULL, a table with only EntryDate values still yields a date.
        Dim strSQL = "SELECT MAX(UpdateDate) UpdateDate FROM " + _
            "(  SELECT MAX(EntryDate) UpdateDate FROM " + tableName + _
            " UNION ALL " + _
            " SELECT MAX(UpdateDate) UpdateDate FROM " + tableName + " ) a"
        ds = da_GetDS(strSQL)
        Return IIf(IsDBNull(ds.Tables(0).Rows(0).Item("UpdateDate")), Nothing, ds.Tables(0).Rows(0).Item("UpdateDate"))
    End Function
    ''' <summary>
    ''' Appends one object as another SELECT to sql1, joining with UNION ALL when sql1 already holds
    ''' rows. Calling it in a loop from an empty string builds "SELECT ... UNION ALL SELECT ..."
    ''' with one branch per object.
    ''' </summary>
    Public Function imex_UnionValues(sql1 As String, ByRef obj As Object)
        Return sql1 _
        & IIf(sql1 = "", "", " UNION ALL") _
        & " SELECT " & imex_SQLValues(obj)
    End Function
    Public Function imex_InsertCheckJoin(tableName As String, obj As Object, sql1 As String, pkField As String, Optional pkField2 As String = "")
        ' Inserts only the rows of the derived table whose key is not yet in tableName. The LEFT
        ' JOIN plus "b.pk IS NULL" keeps keys with no match, and a.* relies on the derived columns
        ' having the same order as the imex_SQLFields list taken from obj. With pkField2 the match
        ' uses both columns, but the NULL test checks only the first, which is enough because a
        ' joined row has every b column set.
        Return " INSERT INTO " & tableName _
        & " (" & imex_SQLFields(obj) & ")" _
        & " SELECT a.* FROM ( " _
        & sql1 _
        & " ) a" _
        & " LEFT JOIN " & tableName & " b ON a." & pkField & " = b." & pkField _
        & IIf(pkField2 = "", "", " AND a." & pkField2 & " = b." & pkField2) _
        & " WHERE b." & pkField & " IS NULL "
    End Function
    ''' <summary>
    ''' Overwrites the non-key columns of rows in tableName whose key or keys appear in the derived
    ''' table, taking values from alias a. Rows with no match are left alone, so callers pair it
    ''' with imex_InsertCheckJoin to get insert-or-update.
    ''' </summary>
    Public Function imex_UpdateJoin(tableName As String, ByRef obj As Object, sql1 As String, pkField As String, Optional pkField2 As String = "")
        Return " UPDATE " & tableName & " SET " & imex_SQLUpdateFields(obj, pkField, pkField2) _
        & " FROM ( " _
        & sql1 _
        & " ) a" _
        & " JOIN " & tableName & " b ON a." & pkField & " = b." & pkField _
        & IIf(pkField2 = "", "", " AND a." & pkField2 & " = b." & pkField2)
    End Function
    ''' <summary>
    ''' Upserts an array of service rows into tableName in chunks. Each chunk runs
    ''' imex_InsertCheckJoin and then imex_UpdateJoin, so new keys are added and existing keys
    ''' refreshed. arr must hold at least one element, because arr(0) is read for the column list.
    ''' </summary>
    Public Function imex_ImportMaster(ByRef arr As Object, tableName As String, pkField As String, Optional pkField2 As String = "") As Boolean
        Dim sql1 As String = ""
        Dim strSQL As String = ""
        Dim cnt As Integer = 0
        For Each x In arr
            ' cnt is checked before the current row is added, so a flush happens when the 102nd
            ' pending row arrives. Example: 250 rows go out as batches of 101, 101 and 48, the
            ' last one at the final flush below.
            If cnt > 100 Then
                ' arr(0) supplies only the column names. That works because every element is of
                ' the same generated type.
                strSQL = imex_InsertCheckJoin(tableName, arr(0), sql1, pkField, pkField2)
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin(tableName, arr(0), sql1, pkField, pkField2)
                da_ExecSQL(strSQL)
                ' Resetting sql1 and cnt starts a new UNION ALL chain, so no row is sent twice.
                sql1 = ""
                strSQL = ""
                cnt = 0
            End If
            sql1 = imex_UnionValues(sql1, x)
            cnt += 1
        Next
        ' Sends whatever is left after the loop. Since arr has at least one element, sql1 is never
        ' empty here.
        strSQL = imex_InsertCheckJoin(tableName, arr(0), sql1, pkField, pkField2)
        da_ExecSQL(strSQL)
        strSQL = imex_UpdateJoin(tableName, arr(0), sql1, pkField, pkField2)
        da_ExecSQL(strSQL)
        Return True
    End Function
    ''' <summary>
    ''' Upserts the whole array in one statement pair with no chunking, so the UNION ALL size grows
    ''' with the array. It optionally allows explicit identity values on the insert.
    ''' </summary>
    Public Function imex_ImportMaster2(ByRef arr As Object, tableName As String, refField As String, pkField As String, Optional pkField2 As String = "", Optional identityInsert As Boolean = False) As Boolean
        Dim sql1 As String = ""
        Dim sqlIns As String = ""
        For Each x In arr
            sql1 = imex_UnionValues(sql1, x)
        Next
        Dim inon As String = ""
        Dim inoff As String = ""
        ' IDENTITY_INSERT lets the insert write explicit values into the table's identity column.
        ' It applies per session, so ON and OFF are placed in the same command string as the
        ' insert.
        If identityInsert Then
            inon = " SET IDENTITY_INSERT " & tableName & " ON "
            inoff = " SET IDENTITY_INSERT " & tableName & " OFF "
        End If

        Dim strSQL As String = ""
        sqlIns = imex_InsertCheckJoin(tableName, arr(0), sql1, pkField, pkField2)
        ' The SET statements and the INSERT run as one command, so identity values are accepted
        ' only for this insert. The later UPDATE does not need them.
        da_ExecSQL(inon & sqlIns & inoff)
        strSQL = imex_UpdateJoin(tableName, arr(0), sql1, pkField, pkField2)
        da_ExecSQL(strSQL)
        Return True
    End Function
    ''' <summary>
    ''' Replaces all child rows of one parent: rows where fkField equals fkValue are deleted, then
    ''' every row in arr is inserted. After the delete the anti-join normally finds no match, but it
    ''' still drops keys that exist under another parent value.
    ''' </summary>
    Public Function imex_ImportMaster3(fkField As String, fkValue As String, ByRef arr As Object, tableName As String, refField As String, pkField As String, Optional pkField2 As String = "", Optional identityInsert As Boolean = False) As Boolean
        Dim sql1 As String = ""
        Dim sqlIns As String = ""
        For Each x In arr
            sql1 = imex_UnionValues(sql1, x)
        Next
        Dim inon As String = ""
        Dim inoff As String = ""
        If identityInsert Then
            inon = " SET IDENTITY_INSERT " & tableName & " ON "
            inoff = " SET IDENTITY_INSERT " & tableName & " OFF "
        End If

        Dim strSQL As String = ""
        ' The delete runs before the insert, so children that vanished on the service side are
        ' removed locally too. If the insert then fails, the parent is left with no children.
        strSQL = "DELETE FROM " & tableName & " WHERE " & fkField & "=" & pc_StrToSQL(fkValue)
        da_ExecSQL(strSQL)
        strSQL = imex_InsertCheckJoin(tableName, arr(0), sql1, pkField, pkField2)
        ' No update step follows here, since after the delete every row for this parent is new.
        da_ExecSQL(inon & strSQL & inoff)
        Return True
    End Function
    ''' <summary>
    ''' Pulls master data and documents from the service into the local database in a fixed order,
    ''' moving pbar through steps 1 to 29. With all = True the date-driven sections start from the
    ''' minimum date. Otherwise they start from the newest local change.
    ''' </summary>
    Public Function imex_Import(branchId As String, ByRef pbar As System.Windows.Forms.ProgressBar, all As Boolean) As Boolean
        Dim up As New ServiceImEx.ServiceImExSoapClient
        Dim dt As DateTime
        Dim res As ServiceImEx.RegionList
        ' The same configured token goes with every service call in this run.
        Dim token As String = GET_CONFIG_STR("IMEX_TOKEN")
        pbar.Minimum = 0
        pbar.Maximum = 29

        ' Every table gets its own Try, so an exception is logged with a section tag and the next
        ' table is still imported. Earlier sections are not rolled back.
        Try
            pbar.Value = 1
            If all Then
                ' Assigning Nothing to a Date gives the minimum date, so the first request asks
                ' for all rows.
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_Region")
            End If
            ' Each request returns rows changed after dt. The loop keeps going until the service
            ' returns an empty list, recomputing dt from the local table after every batch, so an
            ' applied batch must raise the local maximum date for the next request to move on.
            res = up.getRegion(token, dt)
            Do While res.region.Length > 0
                imex_ImportMaster(res.region, "M_Region", "RegionID", "")
                ' From the second request on, dt always comes from the local table, even when all
                ' = True.
                dt = imex_GetLastUpdate2("M_Region")
                res = up.getRegion(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_Region")
        End Try
        Try
            pbar.Value = 2
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_SubRegion")
            End If
            Dim res2 As ServiceImEx.SubRegionList = up.getSubRegion(token, dt)
            Do While res2.subregion.Length > 0
                imex_ImportMaster(res2.subregion, "M_SubRegion", "SubRegionID", "")
                dt = imex_GetLastUpdate2("M_SubRegion")
                res2 = up.getSubRegion(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_SubRegion")
        End Try
        Try
            pbar.Value = 3
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_Branch")
            End If
            Dim res3 As ServiceImEx.BranchList = up.getBranch(token, dt)
            Do While res3.branch.Length > 0
                imex_ImportMaster(res3.branch, "M_Branch", "BranchID", "")
                dt = imex_GetLastUpdate2("M_Branch")
                res3 = up.getBranch(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_Branch")
        End Try
        Try
            pbar.Value = 4
            If all Then
                dt = Nothing
            Else
                ' M_BranchDetail is tracked with UpdateDate alone, through imex_GetLastUpdate1
                ' without a branch filter.
                dt = imex_GetLastUpdate1("M_BranchDetail")
            End If
            Dim res4 As ServiceImEx.BranchDetailList = up.getBranchDetail(token, dt)
            Do While res4.branchDetail.Length > 0
                ' Branch detail rows are keyed by two columns, and the anti-join and update join
                ' both match on both of them.
                imex_ImportMaster(res4.branchDetail, "M_BranchDetail", "BranchWarehouseID", "BranchStoreID")
                dt = imex_GetLastUpdate1("M_BranchDetail")
                res4 = up.getBranchDetail(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_BranchDetail")
        End Try
        Try
            pbar.Value = 5
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_BranchGroup")
            End If
            Dim res5 As ServiceImEx.BranchGroupList = up.getBranchGroup(token, dt)
            Do While res5.branchGroup.Length > 0
                ' Header/detail groups: headers go through one insert-then-update pair, and each
                ' header's child lists then replace the stored children.
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.BranchGroupData In res5.branchGroup
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                ' The first header serves as the column template. Every header in the list is of
                ' the same type.
                strSQL = imex_InsertCheckJoin("M_BranchGroup", res5.branchGroup(0).header, sql1, "BranchGroupID")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("M_BranchGroup", res5.branchGroup(0).header, sql1, "BranchGroupID")
                da_ExecSQL(strSQL)
                ' Children are handled only after headers are stored. Each non-empty child list
                ' replaces that parent's rows through imex_ImportMaster3. An empty list leaves the
                ' existing children unchanged.
                For Each x As ServiceImEx.BranchGroupData In res5.branchGroup
                    If x.branches.Length > 0 Then
                        ' M_BranchGrouping rows are keyed by BranchGroupID plus BranchID for the
                        ' anti-join.
                        imex_ImportMaster3("BranchGroupID", x.header.BranchGroupID, x.branches, "M_BranchGrouping", "BranchGroupID", "BranchGroupID", "BranchID")
                    End If
                Next
                dt = imex_GetLastUpdate2("M_BranchGroup")
                res5 = up.getBranchGroup(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_BranchGrouping")
        End Try
        Try
            pbar.Value = 6
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("I_ItemCategoryType")
            End If
            Dim res6 As ServiceImEx.ItemCategoryTypeList = up.getItemCategoryType(token, dt)
            Do While res6.itemCategoryType.Length > 0
                imex_ImportMaster(res6.itemCategoryType, "I_ItemCategoryType", "CategoryType", "")
                dt = imex_GetLastUpdate2("I_ItemCategoryType")
                res6 = up.getItemCategoryType(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "")
        End Try
        Try
            pbar.Value = 7
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("I_ItemCategory")
            End If
            Dim res7 As ServiceImEx.ItemCategoryList = up.getItemCategory(token, dt)
            Do While res7.itemCategory.Length > 0
                imex_ImportMaster(res7.itemCategory, "I_ItemCategory", "CategoryID", "")
                dt = imex_GetLastUpdate2("I_ItemCategory")
                res7 = up.getItemCategory(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_I_ItemCategory")
        End Try
        Try
            pbar.Value = 8
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate1("I_UnitOfMeasure")
            End If
            Dim res8 As ServiceImEx.UOMList = up.getUOM(token, dt)
            Do While res8.uom.Length > 0
                imex_ImportMaster(res8.uom, "I_UnitOfMeasure", "UOM", "")
                dt = imex_GetLastUpdate1("I_UnitOfMeasure")
                res8 = up.getUOM(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_I_UnitOfMeasure")
        End Try
        Try
            pbar.Value = 9
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("I_Item")
            End If
            Dim res9 As ServiceImEx.ItemList = up.getItem(token, dt)
            Do While res9.item.Length > 0
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.ItemData In res9.item
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                strSQL = imex_InsertCheckJoin("I_Item", res9.item(0).header, sql1, "ItemID")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("I_Item", res9.item(0).header, sql1, "ItemID")
                da_ExecSQL(strSQL)
                For Each x As ServiceImEx.ItemData In res9.item
                    If x.uoms.Length > 0 Then
                        ' An item's units and zones are each replaced for that ItemId, with UOM
                        ' and ZoneId as the second key.
                        imex_ImportMaster3("ItemId", x.header.ItemId, x.uoms, "I_ItemUnit", "ItemId", "ItemId", "UOM")
                    End If
                    If x.zones.Length > 0 Then
                        imex_ImportMaster3("ItemId", x.header.ItemId, x.zones, "I_ItemZone", "ItemId", "ItemId", "ZoneId")
                    End If
                Next
                dt = imex_GetLastUpdate2("I_Item")
                res9 = up.getItem(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_I_Item,I_ItemUnit,I_ItemZone")
        End Try
        Try
            pbar.Value = 10
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate1("I_BOM")
            End If
            Dim res10 As ServiceImEx.BOMList = up.getBOM(token, dt)
            Do While res10.bom.Length > 0
                ' BOM rows are keyed by ItemId plus ItemIdSrc and upserted in one statement pair
                ' per service batch through imex_ImportMaster2, with no 101-row chunking.
                imex_ImportMaster2(res10.bom, "I_BOM", "ItemId", "ItemId", "ItemIdSrc")
                dt = imex_GetLastUpdate1("I_BOM")
                res10 = up.getBOM(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_I_BOM")
        End Try
        Try
            pbar.Value = 11
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("I_ItemGroup")
            End If
            Dim res11 As ServiceImEx.ItemGroupList = up.getItemGroup(token, dt)
            Do While res11.itemGroup.Length > 0
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.ItemGroupData In res11.itemGroup
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                strSQL = imex_InsertCheckJoin("I_ItemGroup", res11.itemGroup(0).header, sql1, "ItemGroupID")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("I_ItemGroup", res11.itemGroup(0).header, sql1, "ItemGroupID")
                da_ExecSQL(strSQL)
                For Each x As ServiceImEx.ItemGroupData In res11.itemGroup
                    If x.items.Length > 0 Then
                        imex_ImportMaster3("ItemGroupID", x.header.ItemGroupID, x.items, "I_ItemGrouping", "ItemGroupID", "ItemGroupID", "ItemID")
                    End If
                Next
                dt = imex_GetLastUpdate2("I_ItemGroup")
                res11 = up.getItemGroup(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_I_ItemGroup")
        End Try
        Try
            pbar.Value = 12
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_GroupMember")
            End If
            Dim res12 As ServiceImEx.MemberGroupList = up.getMemberGroup(token, dt)
            Do While res12.memberGroup.Length > 0
                imex_ImportMaster(res12.memberGroup, "M_GroupMember", "GroupMemberID", "")
                dt = imex_GetLastUpdate2("M_GroupMember")
                res12 = up.getMemberGroup(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_GroupMember")
        End Try
        Try
            pbar.Value = 13
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_AksesGroup")
            End If
            Dim res13 As ServiceImEx.AccessGroupList = up.getAccessGroup(token, dt)
            Do While res13.accessGroup.Length > 0
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.AccessGroupData In res13.accessGroup
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                strSQL = imex_InsertCheckJoin("M_AksesGroup", res13.accessGroup(0).header, sql1, "AccessGroupID")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("M_AksesGroup", res13.accessGroup(0).header, sql1, "AccessGroupID")
                da_ExecSQL(strSQL)
                For Each x In res13.accessGroup
                    If x.details.Length > 0 Then
                        ' Access groups carry two child lists: form permissions keyed by FormName
                        ' and member groups keyed by GroupMemberID.
                        imex_ImportMaster3("AccessGroupID", x.header.AccessGroupID, x.details, "M_AksesGroupDetail", "AccessGroupID", "AccessGroupID", "FormName")
                    End If
                    If x.memberGroups.Length > 0 Then
                        imex_ImportMaster3("AccessGroupID", x.header.AccessGroupID, x.memberGroups, "M_AksesGroupMember", "AccessGroupID", "AccessGroupID", "GroupMemberID")
                    End If
                Next
                dt = imex_GetLastUpdate2("M_AksesGroup")
                res13 = up.getAccessGroup(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_AksesGroupMember")
        End Try
        Try
            pbar.Value = 14
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_User")
            End If
            ' Users are requested for this branch only, and the date point still comes from the
            ' whole local M_User table.
            Dim res14 As ServiceImEx.UserList = up.getUser(token, branchId, dt)
            Do While res14.user.Length > 0
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.UserData In res14.user
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                strSQL = imex_InsertCheckJoin("M_User", res14.user(0).header, sql1, "UserID")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("M_User", res14.user(0).header, sql1, "UserID")
                da_ExecSQL(strSQL)
                For Each x In res14.user
                    If x.branches.Length > 0 Then
                        imex_ImportMaster3("UserID", x.header.UserId, x.branches, "M_UserBranch", "UserID", "UserID", "BranchID")
                    End If
                    If x.accessGroups.Length > 0 Then
                        imex_ImportMaster3("UserID", x.header.UserId, x.accessGroups, "M_UserAccessGroup", "UserID", "UserID", "AksesGroupCode")
                    End If
                Next
                dt = imex_GetLastUpdate2("M_User")
                res14 = up.getUser(token, branchId, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_User")
        End Try
        Try
            pbar.Value = 15
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_Zone")
            End If
            Dim res15 As ServiceImEx.ZoneList = up.getZone(token, dt)
            Do While res15.zone.Length > 0
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.ZoneData In res15.zone
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                strSQL = imex_InsertCheckJoin("M_Zone", res15.zone(0).header, sql1, "ZoneID")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("M_Zone", res15.zone(0).header, sql1, "ZoneID")
                da_ExecSQL(strSQL)
                For Each x In res15.zone
                    If x.branches.Length > 0 Then
                        imex_ImportMaster3("ZoneID", x.header.ZoneID, x.branches, "M_BranchZone", "ZoneID", "ZoneID", "BranchID")
                    End If
                    If x.items.Length > 0 Then
                        ' Zone items go into I_ItemZone, the same table that item imports fill.
                        ' For one zone, rows are deleted by ZoneID here, while the item section
                        ' deletes by ItemId.
                        imex_ImportMaster3("ZoneID", x.header.ZoneID, x.items, "I_ItemZone", "ZoneID", "ZoneID", "ItemID")
                    End If
                Next
                dt = imex_GetLastUpdate2("M_Zone")
                res15 = up.getZone(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_Zone")
        End Try
        Try
            pbar.Value = 16
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("T_Promo")
            End If
            Dim res17 As ServiceImEx.PromoList = up.getPromo(token, branchId, dt)
            Do While res17.promo.Length > 0
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.PromoData In res17.promo
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                ' The promo header table is written as T_PROMO while its date point is read as
                ' T_Promo. These refer to the same table only if the database compares names
                ' without case.
                strSQL = imex_InsertCheckJoin("T_PROMO", res17.promo(0).header, sql1, "PromoNo")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("T_PROMO", res17.promo(0).header, sql1, "PromoNo")
                da_ExecSQL(strSQL)
                For Each x In res17.promo
                    If x.branches.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.branches, "T_PromoBranch", "PromoNo", "PromoNo", "BranchID")
                    End If
                    If x.couponGroups.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.couponGroups, "T_PromoCouponGroup", "PromoNo", "PromoNo", "CouponGroupID")
                    End If
                    If x.limits.Length > 0 Then
                        ' Limit rows are deleted and inserted by PromoNo alone, so the anti-join
                        ' keys them on PromoNo with no second column.
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.limits, "T_PromoLimit", "PromoNo", "PromoNo")
                    End If
                    If x.memberLimits.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.memberLimits, "T_PromoMemberLimit", "PromoNo", "PromoNo", "MemberID")
                    End If
                    If x.memberGroupLimits.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.memberGroupLimits, "T_PromoGroupMemberLimit", "PromoNo", "PromoNo", "GroupMemberID")
                    End If
                    If x.discountPercents.Length > 0 Then
                        ' These detail tables are keyed by DetailNo and inserted with
                        ' IDENTITY_INSERT on, so the service's DetailNo values are stored as given
                        ' instead of being generated locally.
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.discountPercents, "T_PromoDiscount", "PromoNo", "DetailNo", , True)
                    End If
                    If x.discountAmounts.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.discountAmounts, "T_PromoDiscountAmount", "PromoNo", "DetailNo", , True)
                    End If
                    If x.bundlings.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.bundlings, "T_PromoBundling", "PromoNo", "DetailNo", , True)
                    End If
                    If x.bundlingDetails.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.bundlingDetails, "T_PromoBundlingDetail", "PromoNo", "DetailNo", , True)
                    End If
                    If x.buyItems.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.buyItems, "T_PromoItemBuy", "PromoNo", "DetailNo", , True)
                    End If
                    If x.getItems.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.getItems, "T_PromoItemGet", "PromoNo", "DetailNo", , True)
                    End If
                    If x.buyItemGroups.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.buyItemGroups, "T_PromoItemGroupBuy", "PromoNo", "DetailNo", , True)
                    End If
                    If x.getItemGroups.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.getItemGroups, "T_PromoItemGroupGet", "PromoNo", "DetailNo", , True)
                    End If
                    If x.multiLevels.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.multiLevels, "T_PromoMultiLevelPrice", "PromoNo", "DetailNo", , True)
                    End If
                    If x.multiLevelDetails.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.multiLevelDetails, "T_PromoMultiLevelPriceDet", "PromoNo", "DetailNo", , True)
                    End If
                    If x.purchases.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.purchases, "T_PromoPurchase", "PromoNo", "DetailNo", , True)
                    End If
                    If x.purchaseDetails.Length > 0 Then
                        imex_ImportMaster3("PromoNo", x.header.PromoNo, x.purchaseDetails, "T_PromoPurchaseSpecPrice", "PromoNo", "DetailNo", , True)
                    End If
                Next
                dt = imex_GetLastUpdate2("T_Promo")
                res17 = up.getPromo(token, branchId, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_T_PROMO")
        End Try
        Try
            pbar.Value = 17
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("M_Supplier")
            End If
            Dim reschk1 As ServiceImEx.SupplierList = up.getSupplier(token, dt)
            Do While reschk1.supplier.Length > 0
                imex_ImportMaster(reschk1.supplier, "M_Supplier", "SupplierID", "")
                dt = imex_GetLastUpdate2("M_Supplier")
                reschk1 = up.getSupplier(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_Supplier")
        End Try
        Try
            pbar.Value = 18
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate1("M_PriceList")
            End If
            Dim reschk2 As ServiceImEx.SupplierPriceList = up.getSupplierPrice(token, dt)
            Do While reschk2.supplierPrice.Length > 0
                imex_ImportMaster2(reschk2.supplierPrice, "M_PriceList", "SupplierID", "SupplierID", "ItemId")
                dt = imex_GetLastUpdate1("M_PriceList")
                reschk2 = up.getSupplierPrice(token, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_PriceList")
        End Try
        Try
            pbar.Value = 19
            ' Document sections do not use dates. The service returns documents pending for this
            ' branch, and the loop asks again after each confirmation until none are returned.
            Dim res15 As ServiceImEx.POList = up.getPO(token, branchId)
            Do While res15.po.Length > 0
                ' The status array has one slot per document, filled in the same order by cnt.
                Dim status(res15.po.Length - 1) As ServiceImEx.ImExStatusData
                Dim cnt As Integer = 0
                For Each x As ServiceImEx.POData In res15.po
                    Dim s As New ServiceImEx.ImExStatusData
                    s.id = x.header.PONo
                    ' A document with no detail lines is reported with success 0 and nothing is
                    ' written.
                    If x.details.Length > 0 Then
                        ' The header goes through the same anti-join insert as a one-row derived
                        ' table, so a PONo already present locally is not inserted again.
                        Dim strSQL1 As String = imex_InsertCheckJoin("T_PO", x.header, imex_UnionValues("", x.header), "PONo")
                        Dim sql1 As String = ""
                        For Each y In x.details
                            sql1 = imex_UnionValues(sql1, y)
                        Next
                        ' Detail lines are keyed by PONo plus ItemID, and the first detail
                        ' supplies the column list.
                        Dim strSQL2 As String = imex_InsertCheckJoin("T_PODetail", x.details(0), sql1, "PONo", "ItemID")
                        ' Header and detail inserts go in one command, so the single result of
                        ' da_ExecSQL becomes the document's success flag.
                        If da_ExecSQL(strSQL1 & strSQL2) Then
                            s.success = 1
                        Else
                            s.success = 0
                        End If
                    Else
                        s.success = 0
                    End If
                    status(cnt) = s
                    cnt += 1
                Next
                Dim m As New ServiceImEx.ImExStatus
                m.status = status
                ' The confirmation sends back the per-document results, and the next getPO call
                ' then returns only what is still pending.
                up.confirmPO(token, m)
                res15 = up.getPO(token, branchId)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_T_PO")
        End Try
        Try
            pbar.Value = 20
            Dim res16 As ServiceImEx.PBList = up.getPB(token, branchId)
            Do While res16.pb.Length > 0
                Dim status(res16.pb.Length - 1) As ServiceImEx.ImExStatusData
                Dim cnt As Integer = 0
                For Each x As ServiceImEx.PBData In res16.pb
                    Dim s As New ServiceImEx.ImExStatusData
                    s.id = x.header.PBNo
                    If x.details.Length > 0 Then
                        Dim strSQL1 As String = imex_InsertCheckJoin("T_PermintaanBarang", x.header, imex_UnionValues("", x.header), "PBNo")
                        Dim sql1 As String = ""
                        For Each y In x.details
                            sql1 = imex_UnionValues(sql1, y)
                        Next
                        Dim strSQL2 As String = imex_InsertCheckJoin("T_PermintaanBarangDetail", x.details(0), sql1, "PBNo", "ItemID")
                        If da_ExecSQL(strSQL1 & strSQL2) Then
                            s.success = 1
                        Else
                            s.success = 0
                        End If
                    Else
                        s.success = 0
                    End If
                    status(cnt) = s
                    cnt += 1
                Next
                Dim m As New ServiceImEx.ImExStatus
                m.status = status
                up.confirmPB(token, m)
                res16 = up.getPB(token, branchId)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_T_PermintaanBarang")
        End Try
        Try
            pbar.Value = 21
            Dim res16a As ServiceImEx.TransferList = up.getTransfer(token, branchId)
            Do While res16a.transfer.Length > 0
                Dim status(res16a.transfer.Length - 1) As ServiceImEx.ImExStatusData
                Dim cnt As Integer = 0
                For Each x As ServiceImEx.TransferData In res16a.transfer
                    Dim s As New ServiceImEx.ImExStatusData
                    s.id = x.header.TransNo
                    If x.details.Length > 0 Then
                        Dim strSQL1 As String = imex_InsertCheckJoin("T_Transfer", x.header, imex_UnionValues("", x.header), "TransNo")
                        Dim sql1 As String = ""
                        For Each y In x.details
                            sql1 = imex_UnionValues(sql1, y)
                        Next
                        Dim strSQL2 As String = imex_InsertCheckJoin("T_TransferDetail", x.details(0), sql1, "TransNo", "ItemID")
                        If da_ExecSQL(strSQL1 & strSQL2) Then
                            s.success = 1
                        Else
                            s.success = 0
                        End If
                    Else
                        s.success = 0
                    End If
                    status(cnt) = s
                    cnt += 1
                Next
                Dim m As New ServiceImEx.ImExStatus
                m.status = status
                up.confirmTransfer(token, m)
                res16a = up.getTransfer(token, branchId)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_T_Transfer")
        End Try
        Try
            pbar.Value = 22
            Dim resGet As ServiceImEx.ReceiveList = up.getReceive(token, branchId)
            Do While resGet.receive.Length > 0
                Dim status(resGet.receive.Length - 1) As ServiceImEx.ImExStatusData
                Dim cnt As Integer = 0
                ' Receive data arrives as bare T_Transfer rows with no detail list.
                For Each x As ServiceImEx.T_Transfer In resGet.receive
                    Dim s As New ServiceImEx.ImExStatusData
                    s.id = x.TransNo
                    ' Receipts only update an existing local T_Transfer row through the join. A
                    ' TransNo with no local row changes nothing, yet da_ExecSQL's result still
                    ' sets success.
                    Dim sqlx As String = imex_UpdateJoin("T_Transfer", x, imex_UnionValues("", x), "TransNo")
                    If da_ExecSQL(sqlx) Then
                        s.success = 1
                    Else
                        s.success = 0
                    End If
                    status(cnt) = s
                    cnt += 1
                Next
                Dim m As New ServiceImEx.ImExStatus
                m.status = status
                up.confirmReceive(token, m)
                resGet = up.getReceive(token, branchId)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_RECEIVE")
        End Try
        Try
            pbar.Value = 23
            ' Customers always start from the newest local date, whatever the value of all.
            Dim res16a As ServiceImEx.CustomerList = up.getCustomer(token, imex_GetLastUpdate2("M_Customer"))
            Do While res16a.customer.Length > 0
                Dim sql1 As String = ""
                Dim strSQL As String = ""
                For Each x As ServiceImEx.CustomerData In res16a.customer
                    sql1 = imex_UnionValues(sql1, x.header)
                Next
                strSQL = imex_InsertCheckJoin("M_Customer", res16a.customer(0).header, sql1, "CustomerID")
                da_ExecSQL(strSQL)
                strSQL = imex_UpdateJoin("M_Customer", res16a.customer(0).header, sql1, "CustomerID")
                da_ExecSQL(strSQL)
                For Each x As ServiceImEx.CustomerData In res16a.customer
                    If x.branches.Length > 0 Then
                        imex_ImportMaster3("CustomerID", x.header.CustomerId, x.branches, "M_CustomerBranch", "CustomerID", "CustomerID", "BranchID")
                    End If
                Next
                res16a = up.getCustomer(token, imex_GetLastUpdate2("M_Customer"))
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_Customer")
        End Try
        Try
            pbar.Value = 24
            Dim res22 As ServiceImEx.SOList = up.getSO(token, branchId)
            Do While res22.so.Length > 0
                Dim status(res22.so.Length - 1) As ServiceImEx.ImExStatusData
                Dim cnt As Integer = 0
                For Each x As ServiceImEx.SOData In res22.so
                    Dim s As New ServiceImEx.ImExStatusData
                    s.id = x.header.SONo
                    If x.details.Length > 0 Then
                        Dim strSQL1 As String = imex_InsertCheckJoin("T_SO", x.header, imex_UnionValues("", x.header), "SONo")
                        Dim sql1 As String = ""
                        For Each y In x.details
                            sql1 = imex_UnionValues(sql1, y)
                        Next
                        Dim strSQL2 As String = imex_InsertCheckJoin("T_SODetail", x.details(0), sql1, "SONo", "ItemID")
                        If da_ExecSQL(strSQL1 & strSQL2) Then
                            s.success = 1
                        Else
                            s.success = 0
                        End If
                    Else
                        s.success = 0
                    End If
                    status(cnt) = s
                    cnt += 1
                Next
                Dim m As New ServiceImEx.ImExStatus
                m.status = status
                up.confirmSO(token, m)
                res22 = up.getSO(token, branchId)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_T_SO")
        End Try
        Try
            pbar.Value = 25
            ' Coupon groups and coupons also ignore all and always start from the local date
            ' point.
            Dim res15 As ServiceImEx.CouponGroupList = up.getCouponGroup(token, imex_GetLastUpdate2("M_CouponGroup"))
            Do While res15.couponGroup.Length > 0
                imex_ImportMaster(res15.couponGroup, "M_CouponGroup", "CouponGroupID", "")
                res15 = up.getCouponGroup(token, imex_GetLastUpdate2("M_CouponGroup"))
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "M_CouponGroup")
        End Try
        Try
            pbar.Value = 26
            Dim res15 As ServiceImEx.CouponList = up.getCoupon(token, imex_GetLastUpdate2("M_Coupon"))
            Do While res15.coupon.Length > 0
                imex_ImportMaster(res15.coupon, "M_Coupon", "CouponNo", "")
                res15 = up.getCoupon(token, imex_GetLastUpdate2("M_Coupon"))
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_M_Coupon")
        End Try
        Try
            pbar.Value = 27
            If all Then
                dt = Nothing
            Else
                dt = imex_GetLastUpdate2("T_PriceChange")
            End If
            ' Price changes use both the branch filter and a date point, and the loop moves on by
            ' the local T_PriceChange date.
            Dim resGet As ServiceImEx.PriceChangeList = up.getPriceChange(token, branchId, dt)
            Do While resGet.pc.Length > 0
                Dim status(resGet.pc.Length - 1) As ServiceImEx.ImExStatusData
                Dim cnt As Integer = 0
                For Each x As ServiceImEx.PriceChangeData In resGet.pc
                    Dim s As New ServiceImEx.ImExStatusData
                    s.id = x.header.PriceChangeNo
                    ' A price-change header is inserted even when it has no details. In that case
                    ' strSQL2 is empty and only the header command runs.
                    Dim strSQL1 As String = imex_InsertCheckJoin("T_PriceChange", x.header, imex_UnionValues("", x.header), "PriceChangeNo")
                    Dim sql1 As String = ""
                    For Each y In x.details
                        sql1 = imex_UnionValues(sql1, y)
                    Next
                    ' The first detail gives the column list, and detail rows are matched on
                    ' PriceChangeNo alone.
                    Dim strSQL2 As String = If(x.details.Length > 0, imex_InsertCheckJoin("T_PriceChangeDetail", x.details(0), sql1, "PriceChangeNo"), "")
                    If da_ExecSQL(strSQL1 & strSQL2) Then
                        s.success = 1
                    Else
                        s.success = 0
                    End If
                    status(cnt) = s
                    cnt += 1
                Next
                Dim m As New ServiceImEx.ImExStatus
                m.status = status
                dt = imex_GetLastUpdate2("T_PriceChange")
                resGet = up.getPriceChange(token, branchId, dt)
            Loop
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Import_T_PriceChange")
        End Try
        ' Step 28 is never shown, so the bar jumps from 27 to its maximum of 29 at the end.
        pbar.Value = 29
        Return True
    End Function
    ''' <summary>
    ''' Copies a DataRow into obj by matching each writable, non-excluded property to the column of
    ''' the same name, and returns obj. The row must contain a column for every such property,
    ''' otherwise the DataRow indexer throws.
    ''' </summary>
    Private Function imex_FillData(ByRef obj As Object, ByRef row As DataRow)
        Dim info As PropertyInfo
        For Each info In obj.GetType().GetProperties
            If info.CanWrite = True _
            And info.Name <> "EntityKey" _
            And info.Name <> "ID" _
            And info.Name <> "IDDetail" _
            And info.Name <> "ExportedFileNo" _
            And info.Name <> "ExportedFileNo2" _
            And info.Name <> "ExportedRcvFileNo" _
            And info.Name <> "UploadDateTime" Then
                ' Column values are read by name, so the order of columns in the row does not
                ' matter.
                Dim rv = row(info.Name)
                ' Database NULL becomes Nothing, which for a value-type property sets its default
                ' value.
                If IsDBNull(rv) Then rv = Nothing
                ' StsPosted is first set with the raw column value. If SetValue rejects it, the
                ' value is converted to Integer and set again, letting a column whose type differs
                ' from the property still load.
                If info.Name = "StsPosted" Then
                    Try
                        info.SetValue(obj, rv, Nothing)
                    Catch ex As Exception
                        Dim z As Integer = row(info.Name)
                        info.SetValue(obj, z, Nothing)
                    End Try
                Else
                    info.SetValue(obj, rv, Nothing)
                End If
            End If
        Next
        ' Returning obj lets callers write the filled object straight into a typed array or header
        ' field.
        Return obj
    End Function
    ''' <summary>
    ''' Selects up to numRows header rows of tblName for one branch that are posted and not yet
    ''' exported. A row counts as unexported while both expFile and UploadDateTime are NULL.
    ''' extraCheck is appended as raw SQL and must start with AND.
    ''' </summary>
    Public Function imex_SelectHeader(branchId As String, obj As Object, tblName As String, _
                                      Optional branchCol As String = "BranchID", _
                                      Optional expFile As String = "ExportedFileNo", _
                                      Optional extraCheck As String = "", _
                                      Optional postedCol As String = "StsPosted", _
                                      Optional numRows As Integer = 100, Optional prefix As String = "") As DataTable
        Dim strSQL As String
        Dim sql1 As String = ""
        ' An empty postedCol drops the posted filter. The BPP, shift, POS and stock-on-hand
        ' exports use this.
        If postedCol <> "" Then
            sql1 &= " AND " & postedCol & " = 1 "
        End If
        ' The WHERE always begins with the branch test, so branchCol must name a real column here,
        ' unlike in imex_SelectHeader2.
        strSQL = " SELECT TOP " & numRows & " " & imex_SQLFields(obj) & " FROM " & tblName _
        & " WHERE " & branchCol & " = " & pc_StrToSQL(branchId) & sql1 _
        & extraCheck _
        & " AND (" & expFile & " IS NULL AND UploadDateTime IS NULL) "
        Return da_GetDS(strSQL).Tables(0)
    End Function
    ''' <summary>
    ''' Same query as imex_SelectHeader, except that each filter is added only when its column name
    ''' is non-empty and the WHERE clause is left out entirely when none is. Example: branchCol = ""
    ''' and postedCol = "" give "WHERE (ExportedFileNo IS NULL AND UploadDateTime IS NULL)".
    ''' </summary>
    Public Function imex_SelectHeader2(branchId As String, obj As Object, tblName As String, _
                                      Optional branchCol As String = "BranchID", _
                                      Optional expFile As String = "ExportedFileNo", _
                                      Optional extraCheck As String = "", _
                                      Optional postedCol As String = "StsPosted", _
                                      Optional numRows As Integer = 100, Optional prefix As String = "") As DataTable
        Dim strSQL As String
        Dim sql1 As String = ""

        ' Every filter line puts the first condition in bare and adds AND before each later one.
        ' This keeps the clause valid for any subset of filters.
        If branchCol <> "" Then sql1 = IIf(sql1 = "", branchCol & " = " & pc_StrToSQL(branchId), sql1 & " AND " & branchCol & " = " & pc_StrToSQL(branchId))
        If postedCol <> "" Then sql1 = IIf(sql1 = "", postedCol & " = 1 ", sql1 & " AND " & postedCol & " = 1 ")
        If expFile <> "" Then sql1 = IIf(sql1 = "", "(" & expFile & " IS NULL AND UploadDateTime IS NULL) ", sql1 & " AND (" & expFile & " IS NULL AND UploadDateTime IS NULL) ")
        ' TOP numRows still limits the result when no WHERE is built.
        strSQL = " SELECT TOP " & numRows & " " & imex_SQLFields(obj) & " FROM " & tblName _
        & IIf(sql1 = "", "", " WHERE " & sql1)
        Return da_GetDS(strSQL).Tables(0)
    End Function

    ''' <summary>
    ''' Reads every detail row of tblName whose fkField equals fkData, using the column list of
    ''' obj's type. xw is appended raw, so it must begin with AND, as in the reconcile call that
    ''' adds "AND QtyDiff &lt;&gt; 0".
    ''' </summary>
    Public Function imex_SelectDetail(obj As Object, tblName As String, fkField As String, fkData As String, Optional xw As String = "") As DataTable
        Dim strSQL As String
        strSQL = " SELECT " & imex_SQLFields(obj) & " FROM " & tblName _
        & " WHERE " & fkField & " = " & pc_StrToSQL(fkData) & " " & xw

        Return da_GetDS(strSQL).Tables(0)
    End Function
    ''' <summary>
    ''' Marks as exported the rows of tblName whose pkField matches a status id the service
    ''' accepted. It sets expFile to the service marker and UploadDateTime to the current local
    ''' time, which is what imex_SelectHeader tests for NULL.
    ''' </summary>
    Public Function imex_UpdateExport(ByRef result As ServiceImEx.ImExStatus, tblName As String, _
                                      pkField As String, _
                                      Optional branchCol As String = "BranchID", _
                                      Optional expFile As String = "ExportedFileNo") As Boolean
        Dim m As ServiceImEx.ImExStatusData
        For Each m In result.status
            ' Rejected ids are left unmarked, so they are selected and sent again on the next
            ' export.
            If m.success = 1 Then
                ' pkField is put into the SQL as text, so it can be an expression as well as a
                ' column. Called on a detail table with the header key, it marks every detail line
                ' of that document.
                Dim strSQL As String = " UPDATE " & tblName & " SET " _
                & expFile & " = " & pc_StrToSQL(EXP_WEBSERVICE) _
                & ", UploadDateTime = " & pc_StrToSQL(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")) _
                & " WHERE " & pkField & " = " & pc_StrToSQL(m.id)
                da_ExecSQL(strSQL)
            End If
        Next
        Return True
    End Function
    Public Sub updateLastExport()

    End Sub
    ''' <summary>
    ''' Sends unexported local documents to the service, one section per document type. Each section
    ''' sends at most one batch of headers with their details and then marks the accepted ones.
    ''' Anything beyond the row limit waits for a later call.
    ''' </summary>
    Public Function imex_Export(branchId As String, ByRef pbar As System.Windows.Forms.ProgressBar) As Boolean
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        Dim dt3 As DataTable
        Dim dt4 As DataTable
        Dim dt5 As DataTable
        Dim dt6 As DataTable
        ' The SOAP client is created only when a section has rows to send, then reused by the
        ' later sections.
        Dim up As ServiceImEx.ServiceImExSoapClient = Nothing
        Dim token As String = GET_CONFIG_STR("IMEX_TOKEN")
        pbar.Minimum = 0
        ' Steps 1 to 16 are set by the sections, then the bar is moved to its maximum of 21 at the
        ' end.
        pbar.Maximum = 21
        Try
            pbar.Value = 1
            ' Goods receipts use the default BranchID, StsPosted and ExportedFileNo columns and at
            ' most 100 headers.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_GR, "T_GR")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.GRList
                Dim data As ServiceImEx.GRData()
                Dim row As ServiceImEx.GRData
                ' An upper bound of Rows.Count - 1 gives exactly one slot per header row.
                data = New ServiceImEx.GRData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.GRData
                    row.header = imex_FillData(New ServiceImEx.T_GR, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_GRDetail, "T_GRDetail", "GRNo", row.header.GRNo, "")
                    ' With no detail rows the upper bound is -1, which in VB creates an empty
                    ' array, so headers without lines are still sent.
                    Dim arr As ServiceImEx.T_GRDetail() = New ServiceImEx.T_GRDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_GRDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.gr = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                ' The service returns one status per document, with its key in id and 1 or 0 in
                ' success.
                Dim sts As ServiceImEx.ImExStatus = up.putGR(token, list)
                imex_UpdateExport(sts, "T_GR", "GRNo")
                ' The same status list marks the detail rows, because they share the header key
                ' column.
                imex_UpdateExport(sts, "T_GRDetail", "GRNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_GR")
        End Try
        Try
            pbar.Value = 2
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_PurchaseReturn, "T_PurchaseReturn")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.PRetList
                Dim data As ServiceImEx.PRetData()
                Dim row As ServiceImEx.PRetData
                data = New ServiceImEx.PRetData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.PRetData
                    row.header = imex_FillData(New ServiceImEx.T_PurchaseReturn, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_PurchaseReturnDetail, "T_PurchaseReturnDetail", "PRetNo", row.header.PRetNo, "")
                    Dim arr As ServiceImEx.T_PurchaseReturnDetail() = New ServiceImEx.T_PurchaseReturnDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_PurchaseReturnDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.pret = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putPRet(token, list)
                imex_UpdateExport(sts, "T_PurchaseReturn", "PRetNo")
                imex_UpdateExport(sts, "T_PurchaseReturnDetail", "PRetNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_PurchaseReturn")
        End Try
        Try
            pbar.Value = 3
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_DO, "T_DO")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.DOList
                Dim data As ServiceImEx.DOData()
                Dim row As ServiceImEx.DOData
                data = New ServiceImEx.DOData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.DOData
                    row.header = imex_FillData(New ServiceImEx.T_DO, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_DODetail, "T_DODetail", "DONo", row.header.DONo, "")
                    Dim arr As ServiceImEx.T_DODetail() = New ServiceImEx.T_DODetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_DODetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.deliveryOrder = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putDO(token, list)
                imex_UpdateExport(sts, "T_DO", "DONo")
                imex_UpdateExport(sts, "T_DODetail", "DONo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_DO")
        End Try
        Try
            pbar.Value = 4
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_SalesReturn, "T_SalesReturn")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.SRetList
                Dim data As ServiceImEx.SRetData()
                Dim row As ServiceImEx.SRetData
                data = New ServiceImEx.SRetData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.SRetData
                    row.header = imex_FillData(New ServiceImEx.T_SalesReturn, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_SalesReturnDetail, "T_SalesReturnDetail", "SRetNo", row.header.SRetNo, "")
                    Dim arr As ServiceImEx.T_SalesReturnDetail() = New ServiceImEx.T_SalesReturnDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_SalesReturnDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.sret = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putSRet(token, list)
                imex_UpdateExport(sts, "T_SalesReturn", "SRetNo")
                imex_UpdateExport(sts, "T_SalesReturnDetail", "SRetNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_SalesReturn")
        End Try
        Try
            pbar.Value = 5
            ' Goods requests are selected by their source branch column FromBranchId, not
            ' BranchID.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_PermintaanBarang, "T_PermintaanBarang", "FromBranchId")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.PBList
                Dim data As ServiceImEx.PBData()
                Dim row As ServiceImEx.PBData
                data = New ServiceImEx.PBData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.PBData
                    row.header = imex_FillData(New ServiceImEx.T_PermintaanBarang, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_PermintaanBarangDetail, "T_PermintaanBarangDetail", "PBNo", row.header.PBNo, "")
                    Dim arr As ServiceImEx.T_PermintaanBarangDetail() = New ServiceImEx.T_PermintaanBarangDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_PermintaanBarangDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.pb = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putPB(token, list)
                imex_UpdateExport(sts, "T_PermintaanBarang", "PBNo")
                imex_UpdateExport(sts, "T_PermintaanBarangDetail", "PBNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_PB")
        End Try
        Try
            pbar.Value = 6
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_Production, "T_Production", "BranchId")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.ProductionList
                Dim data As ServiceImEx.ProductionData()
                Dim row As ServiceImEx.ProductionData
                data = New ServiceImEx.ProductionData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.ProductionData
                    row.header = imex_FillData(New ServiceImEx.T_Production, dt1.Rows(i))
                    ' Production details are linked by the ProductionNo column, filled from the
                    ' header's ProdNo property, and both tables are marked by ProductionNo.
                    dt2 = imex_SelectDetail(New ServiceImEx.T_ProductionDetail, "T_ProductionDetail", "ProductionNo", row.header.ProdNo, "")
                    Dim arr As ServiceImEx.T_ProductionDetail() = New ServiceImEx.T_ProductionDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_ProductionDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.production = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putProduction(token, list)
                imex_UpdateExport(sts, "T_Production", "ProductionNo")
                imex_UpdateExport(sts, "T_ProductionDetail", "ProductionNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_Production")
        End Try
        Try
            pbar.Value = 7
            ' Sending side of transfers: rows where this branch is BranchIdKirim and
            ' ExportedFileNo is still NULL.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_Transfer, "T_Transfer", "BranchIdKirim")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.TransferList
                Dim data As ServiceImEx.TransferData()
                Dim row As ServiceImEx.TransferData
                data = New ServiceImEx.TransferData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.TransferData
                    row.header = imex_FillData(New ServiceImEx.T_Transfer, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_TransferDetail, "T_TransferDetail", "TransNo", row.header.TransNo, "")
                    Dim arr As ServiceImEx.T_TransferDetail() = New ServiceImEx.T_TransferDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_TransferDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.transfer = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putTransfer(token, list)
                imex_UpdateExport(sts, "T_Transfer", "TransNo")
                imex_UpdateExport(sts, "T_TransferDetail", "TransNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_TransferReceive")
        End Try
        Try
            pbar.Value = 8
            ' Receiving side of the same T_Transfer table: rows where this branch is
            ' BranchIdTerima, the receipt date is set and ExportedRcvFileNo is NULL. This tracks
            ' receipt export apart from the sending export.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_Transfer, "T_Transfer", "BranchIdTerima", "ExportedRcvFileNo", " AND TransTerimaDate IS NOT NULL ")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.ReceiveList
                Dim data As ServiceImEx.T_Transfer()
                Dim row As ServiceImEx.T_Transfer
                data = New ServiceImEx.T_Transfer(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = imex_FillData(New ServiceImEx.T_Transfer, dt1.Rows(i))
                    data(i) = row
                Next
                list.receive = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putReceive(token, list)
                ' Only ExportedRcvFileNo and UploadDateTime are stamped, matched by TransNo.
                imex_UpdateExport(sts, "T_Transfer", "TransNo", "BranchID", "ExportedRcvFileNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_TransferReceive")
        End Try
        Try
            pbar.Value = 9
            ' The ninth argument fills prefix, and imex_SelectHeader does not use it in its query.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_SO, "T_SO", "BranchId", "ExportedFileNo", , , , branchId)
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.SOList
                Dim data As ServiceImEx.SOData()
                Dim row As ServiceImEx.SOData
                data = New ServiceImEx.SOData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.SOData
                    row.header = imex_FillData(New ServiceImEx.T_SO, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_SODetail, "T_SODetail", "SONo", row.header.SONo, "")
                    Dim arr As ServiceImEx.T_SODetail() = New ServiceImEx.T_SODetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_SODetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.so = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putSO(token, list)
                imex_UpdateExport(sts, "T_SO", "SONo")
                imex_UpdateExport(sts, "T_SODetail", "SONo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_SO")
        End Try
        Try
            pbar.Value = 10
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_OwnUse, "T_OwnUse")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.OwnUseList
                Dim data As ServiceImEx.OwnUseData()
                Dim row As ServiceImEx.OwnUseData
                data = New ServiceImEx.OwnUseData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.OwnUseData
                    row.header = imex_FillData(New ServiceImEx.T_OwnUse, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_OwnUseDetail, "T_OwnUseDetail", "OwnUseNo", row.header.OwnUseNo, "")
                    Dim arr As ServiceImEx.T_OwnUseDetail() = New ServiceImEx.T_OwnUseDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_OwnUseDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.ownUse = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putOwnUse(token, list)
                imex_UpdateExport(sts, "T_OwnUse", "OwnUseNo")
                imex_UpdateExport(sts, "T_OwnUseDetail", "OwnUseNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_OwnUse")
        End Try
        Try
            pbar.Value = 11
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_Reconcile, "T_Reconcile")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.ReconcileList
                Dim data As ServiceImEx.ReconcileData()
                Dim row As ServiceImEx.ReconcileData
                data = New ServiceImEx.ReconcileData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.ReconcileData
                    row.header = imex_FillData(New ServiceImEx.T_Reconcile, dt1.Rows(i))
                    ' Only reconcile lines with a non-zero quantity difference are sent.
                    dt2 = imex_SelectDetail(New ServiceImEx.T_ReconcileDetail, "T_ReconcileDetail", "ReconcileNo", row.header.ReconcileNo, "AND QtyDiff <> 0")
                    Dim arr As ServiceImEx.T_ReconcileDetail() = New ServiceImEx.T_ReconcileDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_ReconcileDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.reconcile = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putReconcile(token, list)
                imex_UpdateExport(sts, "T_Reconcile", "ReconcileNo")
                imex_UpdateExport(sts, "T_ReconcileDetail", "ReconcileNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_Reconcile")
        End Try
        Try
            pbar.Value = 12
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_Waste, "T_Waste")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.WasteList
                Dim data As ServiceImEx.WasteData()
                Dim row As ServiceImEx.WasteData
                data = New ServiceImEx.WasteData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.WasteData
                    row.header = imex_FillData(New ServiceImEx.T_Waste, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.T_WasteDetail, "T_WasteDetail", "WasteNo", row.header.WasteNo, "")
                    Dim arr As ServiceImEx.T_WasteDetail() = New ServiceImEx.T_WasteDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.T_WasteDetail, dt2.Rows(j))
                    Next
                    row.details = arr
                    data(i) = row
                Next
                list.waste = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putWaste(token, list)
                imex_UpdateExport(sts, "T_Waste", "WasteNo")
                imex_UpdateExport(sts, "T_WasteDetail", "WasteNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_Waste")
        End Try
        Try
            pbar.Value = 13
            ' The empty postedCol sends BPP headers whether or not they are posted.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.S_BPP, "S_BPP", , , , "")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.BPPList
                Dim data As ServiceImEx.BPPData()
                Dim row As ServiceImEx.BPPData
                data = New ServiceImEx.BPPData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.BPPData
                    row.header = imex_FillData(New ServiceImEx.S_BPP, dt1.Rows(i))
                    dt2 = imex_SelectDetail(New ServiceImEx.S_BPPDetail, "S_BPPDetail", "BPPNo", row.header.BPPNo, "")
                    Dim arr As ServiceImEx.S_BPPDetail() = New ServiceImEx.S_BPPDetail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.S_BPPDetail, dt2.Rows(j))
                    Next
                    row.details = arr

                    dt3 = imex_SelectDetail(New ServiceImEx.S_BPPPaymentMethod, "S_BPPPaymentMethod", "BPPNo", row.header.BPPNo, "")
                    Dim arr2 As ServiceImEx.S_BPPPaymentMethod() = New ServiceImEx.S_BPPPaymentMethod(dt3.Rows.Count - 1) {}
                    For j = 0 To dt3.Rows.Count - 1
                        arr2(j) = imex_FillData(New ServiceImEx.S_BPPPaymentMethod, dt3.Rows(j))
                    Next
                    row.payments = arr2

                    data(i) = row
                Next
                list.bpp = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putBPP(token, list)
                imex_UpdateExport(sts, "S_BPP", "BPPNo")
                imex_UpdateExport(sts, "S_BPPDetail", "BPPNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_BPP")
        End Try
        'export shift
        Try
            pbar.Value = 14
            ' Only closed shifts are sent, and with postedCol empty there is no posted filter.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.T_Shift, "T_Shift", "BranchID", "ExportedFileNo", " AND ClosingDate IS NOT NULL ", "")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.ShiftList
                Dim data As ServiceImEx.T_Shift()
                Dim row As ServiceImEx.T_Shift
                data = New ServiceImEx.T_Shift(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = imex_FillData(New ServiceImEx.T_Shift, dt1.Rows(i))
                    data(i) = row
                Next
                list.shift = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putShift(token, list)
                ' Shifts are matched on a composite text key of the form
                ' BranchID|yyyy-MM-dd|ShiftID. Month and day are zero-padded by adding 100 and
                ' keeping the last two digits. Example: month 3 gives 103, and SUBSTRING(...,2,2)
                ' gives "03".
                imex_UpdateExport(sts, "T_Shift", "BranchID + '|' + CONVERT(VARCHAR(10), YEAR(ShiftDate)) + '-' + SUBSTRING(CONVERT(VARCHAR(10), 100 + MONTH(ShiftDate)), 2, 2) + '-' + SUBSTRING(CONVERT(VARCHAR(10), 100 + DAY(ShiftDate)), 2, 2) + '|' + ShiftID", "BranchID")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_T_Shift")
        End Try
        Try
            Try
                ' The preparation procedure has its own Try, so if it fails the error is logged
                ' and the POS views are still read and sent.
                da_ExecSQL("exec PrepareExportPOS " & pc_StrToSQL(branchId))
            Catch ex As Exception
                ModLog.ErrLog(ex.Message, "Export_sp_PrepareExportPOS")
            End Try

            pbar.Value = 15
            ' POS data is read from views. The selection tests the view's ExportedFileNo and
            ' UploadDateTime, and no posted filter is applied.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.S_POS2, "vPOS", , , , "")
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.POSList
                Dim data As ServiceImEx.POSData()
                Dim row As ServiceImEx.POSData
                data = New ServiceImEx.POSData(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    row = New ServiceImEx.POSData
                    row.header = imex_FillData(New ServiceImEx.S_POS2, dt1.Rows(i))

                    ' Detail, payment, BOM, promo and promo-detail rows for each transaction come
                    ' from separate views, all joined by POSNo.
                    dt2 = imex_SelectDetail(New ServiceImEx.S_POS2Detail, "vPOSDetail_", "POSNo", row.header.POSNo, "")
                    Dim arr As ServiceImEx.S_POS2Detail() = New ServiceImEx.S_POS2Detail(dt2.Rows.Count - 1) {}
                    For j = 0 To dt2.Rows.Count - 1
                        arr(j) = imex_FillData(New ServiceImEx.S_POS2Detail, dt2.Rows(j))
                    Next
                    row.details = arr

                    dt3 = imex_SelectDetail(New ServiceImEx.S_POS2PaymentMethod, "vPOSPaymentMethod", "POSNo", row.header.POSNo, "")
                    Dim arr2 As ServiceImEx.S_POS2PaymentMethod() = New ServiceImEx.S_POS2PaymentMethod(dt3.Rows.Count - 1) {}
                    For j = 0 To dt3.Rows.Count - 1
                        arr2(j) = imex_FillData(New ServiceImEx.S_POS2PaymentMethod, dt3.Rows(j))
                    Next
                    row.payments = arr2

                    dt4 = imex_SelectDetail(New ServiceImEx.S_POS2BOM, "vPOSBOM", "POSNo", row.header.POSNo, "")
                    Dim arr3 As ServiceImEx.S_POS2BOM() = New ServiceImEx.S_POS2BOM(dt4.Rows.Count - 1) {}
                    For j = 0 To dt4.Rows.Count - 1
                        arr3(j) = imex_FillData(New ServiceImEx.S_POS2BOM, dt4.Rows(j))
                    Next
                    row.boms = arr3

                    dt5 = imex_SelectDetail(New ServiceImEx.S_POS2Promo, "vPOSPromo", "POSNo", row.header.POSNo, "")
                    Dim arr4 As ServiceImEx.S_POS2Promo() = New ServiceImEx.S_POS2Promo(dt5.Rows.Count - 1) {}
                    For j = 0 To dt5.Rows.Count - 1
                        arr4(j) = imex_FillData(New ServiceImEx.S_POS2Promo, dt5.Rows(j))
                    Next
                    row.promos = arr4

                    dt6 = imex_SelectDetail(New ServiceImEx.S_POS2PromoDetail, "vPOSPromoDetail", "POSNo", row.header.POSNo, "")
                    Dim arr5 As ServiceImEx.S_POS2PromoDetail() = New ServiceImEx.S_POS2PromoDetail(dt6.Rows.Count - 1) {}
                    For j = 0 To dt6.Rows.Count - 1
                        arr5(j) = imex_FillData(New ServiceImEx.S_POS2PromoDetail, dt6.Rows(j))
                    Next
                    row.promoDetails = arr5


                    data(i) = row
                Next
                list.pos = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putPOS(token, list)
                ' Accepted ids are matched against ExportedPOSNo in each of the six underlying
                ' S_POS tables, not against the views that were read.
                imex_UpdateExport(sts, "S_POS", "ExportedPOSNo")
                imex_UpdateExport(sts, "S_POSDetail", "ExportedPOSNo")
                imex_UpdateExport(sts, "S_POSPaymentMethod", "ExportedPOSNo")
                imex_UpdateExport(sts, "S_POSBOM", "ExportedPOSNo")
                imex_UpdateExport(sts, "S_POSPromo", "ExportedPOSNo")
                imex_UpdateExport(sts, "S_POSPromoDetail", "ExportedPOSNo")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_S_POS")
        End Try
        Try
            pbar.Value = 16
            ' Stock movements use the Posted column as the posted flag and a limit of 1000 rows.
            dt1 = imex_SelectHeader(branchId, New ServiceImEx.R_StockMovement, "R_StockMovement", , , , "Posted", 1000)
            If dt1.Rows.Count > 0 Then
                Dim list As New ServiceImEx.StockMovementList
                Dim data As ServiceImEx.R_StockMovement()
                data = New ServiceImEx.R_StockMovement(dt1.Rows.Count - 1) {}
                For i = 0 To dt1.Rows.Count - 1
                    data(i) = imex_FillData(New ServiceImEx.R_StockMovement, dt1.Rows(i))
                Next
                list.stockMovement = data
                If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                Dim sts As ServiceImEx.ImExStatus = up.putStockMovement(token, list)
                imex_UpdateExport(sts, "R_StockMovement", "StockMovementID")
                updateLastExport()
            End If
        Catch ex As Exception
            ModLog.ErrLog(ex.Message, "Export_R_StockMovement")
        End Try
        pbar.Value = 21
        Return True
    End Function
    ''' <summary>
    ''' Brings daily stock-on-hand snapshots up to date and exports unsent snapshot rows, but at
    ''' most once every three hours per process. A call that comes too early does nothing and still
    ''' returns True.
    ''' </summary>
    Public Function imex_ExportSOH(branchId As String, ByRef pbar As System.Windows.Forms.ProgressBar) As Boolean
        Dim up As ServiceImEx.ServiceImExSoapClient = Nothing
        Dim token As String = GET_CONFIG_STR("IMEX_TOKEN")
        ' DateDiff with DateInterval.Hour counts hour boundaries crossed between the last attempt
        ' and now.
        Dim selisih As Long = DateDiff(DateInterval.Hour, lastExportSOH, DateTime.Now)

        If selisih >= 3 Then
            Dim dt1, dtTarget As Date, ds1 As DataTable

            ' The time is recorded before any work, so a failed run still blocks the next one for
            ' three hours.
            lastExportSOH = DateTime.Now
            Try
                pbar.Value = 19
                ' Finds the newest stored snapshot day for this branch on or after the fixed floor
                ' date.
                Dim strsql As String = " SELECT MAX(StockDate) StockDate FROM R_StockOnHand " + _
                    " WHERE StockDate >= '2016-12-31' AND BranchID = " + pc_StrToSQL(branchId)
                Dim ds As DataTable = da_GetDS(strsql).Tables(0)
                ' With no stored day, syncing starts at the floor date. Otherwise it starts the
                ' day after the newest stored day.
                dtTarget = DateTime.Parse("2016-12-31")
                If ds.Rows.Count > 0 And Not IsDBNull(ds.Rows(0).Item("StockDate")) Then
                    dt1 = DateTime.Parse(ds.Rows(0).Item("StockDate"))
                    dtTarget = dt1.AddDays(1)
                End If
                ' Calls SyncStockOnHand2 once per day from the start day up to today. Example: if
                ' the newest stored day is three days ago, it runs for two days ago, yesterday and
                ' today, three calls in all.
                If dtTarget <= DateTime.Parse(DateTime.Now.ToString("yyyy-MM-dd")) Then
                    Do While dtTarget <= CDate(DateTime.Now.ToString("yyyy-MM-dd"))
                        da_ExecSQL2("exec SyncStockOnHand2 " + pc_StrToSQL(branchId) + ", " + pc_StrToSQL(dtTarget.ToString("yyyy-MM-dd")))
                        dtTarget = dtTarget.AddDays(1)
                    Loop
                End If
            Catch ex As Exception
                ModLog.ErrLog(ex.Message, "SyncStockOnHand")
            End Try
            Try
                pbar.Value = 20
                ' Up to 1000 unexported stock-on-hand rows are read without a posted filter, and
                ' accepted rows are then stamped by StockOnHandID.
                ds1 = imex_SelectHeader(branchId, New ServiceImEx.R_StockOnHand, "R_StockOnHand", , , , "", 1000)
                If ds1.Rows.Count > 0 Then
                    Dim data As ServiceImEx.R_StockOnHand()
                    data = New ServiceImEx.R_StockOnHand(ds1.Rows.Count - 1) {}
                    For i = 0 To ds1.Rows.Count - 1
                        data(i) = imex_FillData(New ServiceImEx.R_StockOnHand, ds1.Rows(i))
                    Next

                    Dim list As New ServiceImEx.StockOnHandList
                    list.stockOnHand = data
                    If IsNothing(up) Then up = New ServiceImEx.ServiceImExSoapClient
                    Dim sts As ServiceImEx.ImExStatus = up.putStockOnHand(token, list)
                    imex_UpdateExport(sts, "R_StockOnHand", "StockOnHandID")
                    updateLastExport()
                End If
            Catch ex As Exception
                ModLog.ErrLog(ex.Message, "Export_R_StockOnHand")
            End Try

        End If
        Return True
    End Function

End Module
