' Runs four steps in a fixed order: it reads the debtor, creditor and currency defaults from
' AcDefAcc, pushes each customer group that has at least one customer, pushes the members returned
' by pfSyncSQLAcMemberSelect, and then pulls card members back and writes them as customers. Steps
' two and three read through SmartCommand and write through SmartSQLClientCommand procedures. Step
' four reverses that, reading through SmartSQLClientCommand and running a generated script through
' SmartCommand. The step-one values go out with every member in step three. Each step resets the
' same progress bar, and a failing row only adds its error to eRscMaster.
Imports DevExpress.XtraEditors


''' <summary>
''' Inherited members used here are IsFreshDownloadAll, AcClientSocketID, GetLastSyncDateByType and
''' dtServerData; only the last step writes dtServerData.
''' </summary>
Public Class SyncMember
    Inherits SmartSync


    ''' <summary>
    ''' The flag is read only in the fourth step of SynchronizeData; the group and member pushes
    ''' ignore it.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        Me.IsFreshDownloadAll = DownloadAll
    End Sub
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)

        'Get Control Account
        Dim scmdAcControl As New SmartSQLClientCommand("Select DebtorControl, CreditorControl, Currency From AcDefAcc")
        ' Only the first row of AcDefAcc is read, so the table must hold at least one row; with
        ' none, Rows(0) throws before any sync step starts.
        Dim dtAcControl As DataTable = scmdAcControl.ExecuteDataTable(eRscMaster)
        Dim mDebtorControl As String = dtAcControl.Rows(0)("DebtorControl").ToString
        Dim mCreditorControl As String = dtAcControl.Rows(0)("CreditorControl").ToString
        ' These three values are read once here and sent unchanged with every member in the third
        ' step.
        Dim mCurrency As String = dtAcControl.Rows(0)("Currency").ToString

        '***************************************************************
        'Download All Group to ISGenCard
        '***************************************************************
        Dim scmdCardGroup As New SmartCommand("Select * From AcCusGroup a " & _
                                            "Where Exists (Select 1 From AcCustomer b " & _
                                            "Where a.AcCusGroupID = b.AcCusGroupID)")
        ' The correlated Exists test keeps only groups referenced by at least one AcCustomer row,
        ' so unused groups are never pushed; no sync date filters this list.
        Dim dtCardGroup As DataTable = scmdCardGroup.ExecuteDataTable(eRscMaster)
        ' Position and Maximum are reset at the start of each step, so the bar shows progress for
        ' the current step only, not for the whole run.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtCardGroup.Rows.Count

        For Each dr As DataRow In dtCardGroup.Rows
            pbarMaster.Position += 1
            Application.DoEvents()

            'Execute Saving Procedure
            Dim scmdInsert As New SmartSQLClientCommand("Exec pfICenterSyncAcCardGroupAddNewOnly @Code#s, " & _
                                               "@Description#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, " & _
                                               "@IsStaff#s")
            ' This command runs directly with its parameters, unlike the generated script in the
            ' last step; IsStaff is sent as "N" for every group.
            With scmdInsert
                .SetParameter("Code", dr("AcCusGroupID").ToString)
                .SetParameter("Description", dr("AcCusGroupDesc").ToString)
                .SetParameter("CreateBy", dr("CreateBy").ToString)
                .SetParameter("CreateDate", dr("CreateDate").ToString)
                .SetParameter("EditBy", dr("EditBy").ToString)
                .SetParameter("EditDate", dr("EditDate").ToString)
                .SetParameter("IsStaff", "N")

                ' An exception from one group is recorded with its full text in eRscMaster through
                ' eRsc, and the loop moves on to the next group.
                Dim eRsc As New SmartAccErrMsgList
                Try
                    'Execute Insert Statement here to SQL
                    .ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    eRsc.Add(ex.ToString)
                    eRscMaster.Add(eRsc.Text)
                End Try
            End With
        Next


        '***************************************************************
        'Download All Member to ISGenCard
        '***************************************************************
        Dim scmdMember As New SmartCommand("Exec pfSyncSQLAcMemberSelect @LastSyncDate#t")
        ' Unlike the fourth step, this select gets no IsUpdateOnly flag or socket ID, so
        ' IsFreshDownloadAll does not change which members are pushed here.
        scmdMember.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Member))
        Dim dtMember As DataTable = scmdMember.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtMember.Rows.Count

        ' With no members returned, Maximum becomes 0 and this loop is skipped, but the pull in
        ' the fourth step still runs.
        For Each dr As DataRow In dtMember.Rows
            pbarMaster.Position += 1
            Application.DoEvents()

            'Execute Saving Procedure
            Dim scmdInsert As New SmartSQLClientCommand("Exec pfICenterSyncAcCardMemberAddNewOnly @Code#s, " & _
                                               "@Name#s, @CustomerTermID#s, @Area#s, @CardGroup#s, @Address1#s, " & _
                                               "@Address2#s, @Address3#s, @Address4#s, @Tel1#s, @Tel2#s, @Fax#s, " & _
                                               "@Contact1#s, @Contact2#s, @Email#s, @Homepage#s, @Active#s, @Notes#s, " & _
                                               "@DebtorControl#s, @CreditorControl#s, @CreateBy#s, @CreateDate#t, " & _
                                               "@EditBy#s, @EditDate#t, @Name1#s, @Cfg#s, @IsVehicle#s, @Currency#s, " & _
                                               "@GstCode#s, @DOB#t, @IsMember#s, @Gender#s, @MemberNo#s, " & _
                                               "@HandPhone#s, @IcNo#s, @JoinDate#t, @ExpireDate#t, @MarriageDate#t, " & _
                                               "@Race#s, @IncomeCode#s, @Occupation#s, @PointBal1#n, @PointBal2#n, " & _
                                               "@PriceCode#s, @SalesPerson#s")
            ' Source columns are renamed to the target procedure's names, for example AcCustomerID
            ' becomes Code and BillingFax1 becomes Fax; dates and balances are passed as the
            ' strings ToString gives.
            With scmdInsert
                .SetParameter("Code", dr("AcCustomerID").ToString)
                .SetParameter("Name", dr("AcCustomerName").ToString)
                .SetParameter("CustomerTermID", dr("AcTermID").ToString)
                .SetParameter("Area", dr("AcAreaID").ToString)
                .SetParameter("CardGroup", dr("AcCusGroupID").ToString)
                .SetParameter("Address1", dr("BillingAddress1").ToString)
                .SetParameter("Address2", dr("BillingAddress2").ToString)
                .SetParameter("Address3", dr("BillingAddress3").ToString)
                .SetParameter("Address4", dr("BillingAddress4").ToString)
                .SetParameter("Tel1", dr("BillingTel1").ToString)
                .SetParameter("Tel2", dr("BillingTel2").ToString)
                .SetParameter("Fax", dr("BillingFax1").ToString)
                .SetParameter("Contact1", dr("BillingContact1").ToString)
                .SetParameter("Contact2", dr("BillingContact2").ToString)
                .SetParameter("Email", dr("BillingEmail").ToString)
                .SetParameter("Homepage", dr("BillingHomePage").ToString)
                .SetParameter("Active", dr("IsActive").ToString)
                .SetParameter("Notes", dr("Notes").ToString)
                ' The control accounts and currency come from the AcDefAcc row read at the top,
                ' not from the member row.
                .SetParameter("DebtorControl", mDebtorControl)
                .SetParameter("CreditorControl", mCreditorControl)
                .SetParameter("CreateBy", dr("CreateBy").ToString)
                .SetParameter("CreateDate", dr("CreateDate").ToString)
                .SetParameter("EditBy", dr("EditBy").ToString)
                .SetParameter("EditDate", dr("EditDate").ToString)
                .SetParameter("Name1", dr("AcCustomerNickName").ToString)
                ' Cfg and GstCode are both filled with the customer ID, the same value sent as
                ' Code.
                .SetParameter("Cfg", dr("AcCustomerID").ToString)
                ' IsVehicle and IsMember are fixed as "N" and "Y" for every row this step sends.
                .SetParameter("IsVehicle", "N")
                .SetParameter("Currency", mCurrency)
                .SetParameter("GstCode", dr("AcCustomerID").ToString)
                .SetParameter("DOB", dr("DateOfBirth").ToString)
                .SetParameter("IsMember", "Y")
                .SetParameter("Gender", dr("Gender").ToString)
                .SetParameter("MemberNo", dr("MemberNo").ToString)
                .SetParameter("HandPhone", dr("MobileNo").ToString)
                .SetParameter("IcNo", dr("IdentityNo").ToString)
                .SetParameter("JoinDate", dr("MemberJoinDate").ToString)
                .SetParameter("ExpireDate", dr("MemberExpireDate").ToString)
                .SetParameter("MarriageDate", dr("MemberMarriageDate").ToString)
                .SetParameter("Race", dr("AcMemberEthnicID").ToString)
                .SetParameter("IncomeCode", dr("AcMemberIncomeID").ToString)
                .SetParameter("Occupation", dr("AcMemberOccupationID").ToString)
                ' Both point figures go out as strings; a DBNull balance becomes an empty string
                ' here with no default, unlike the reverse mapping in the last step.
                .SetParameter("PointBal1", dr("MemberPointBalance").ToString)
                .SetParameter("PointBal2", dr("MemberPointAccumulated").ToString)
                .SetParameter("PriceCode", dr("PriceCode").ToString)
                .SetParameter("SalesPerson", dr("AcSalesmanID").ToString)

                ' Errors are handled per member as in the group loop, so one bad row does not stop
                ' the rest.
                Dim eRsc As New SmartAccErrMsgList
                Try
                    'Execute Insert Statement here to SQL
                    .ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    eRsc.Add(ex.ToString)
                    eRscMaster.Add(eRsc.Text)
                End Try
            End With
        Next


        '***************************************************************
        'Download All Member from ISGenCard
        '***************************************************************
        Dim scmd As New SmartSQLClientCommand("Exec pfICenterSyncAcCardMemberOnlySelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        ' The Member sync type supplies the date here too, as in the third step, and the socket ID
        ' is passed with it.
        scmd.SetParameter("AcClientSocketID", Me.AcClientSocketID)
        scmd.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Member))
        ' New(True) sends "N" and New(False) sends "Y"; this is the only place in the class where
        ' the constructor's flag takes effect.
        If Me.IsFreshDownloadAll = True Then
            scmd.SetParameter("IsUpdateOnly", "N")
        Else
            scmd.SetParameter("IsUpdateOnly", "Y")
        End If

        ' The result replaces whatever the inherited dtServerData held, and the loop below walks
        ' that field.
        Me.dtServerData = scmd.ExecuteDataTable(eRscMaster)
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count


        For Each dr As DataRow In dtServerData.Rows
            pbarMaster.Position += 1
            Application.DoEvents()


            'Execute Saving Procedure
            Dim msql As New Text.StringBuilder
            ' Each row becomes an add-or-update call whose names mirror the third step in reverse,
            ' for example Code back to AcCustomerID and HandPhone back to MobileNo.
            Dim scmdInsert As New SmartCommand("Exec pfSyncSQLAcCustomerAddNewUpdateExists @AcCustomerID#s," & _
                                               "@AcCustomerName#s,@AcTermID#s,@AcAreaID#s,@AcCusGroupID#s," & _
                                               "@AcCusUDGroupID#s,@BillingAddress1#s,@BillingAddress2#s," & _
                                               "@BillingAddress3#s,@BillingAddress4#s,@BillingTel1#s," & _
                                               "@BillingTel2#s,@BillingFax1#s,@BillingFax2#s,@BillingPostalCode#s," & _
                                               "@BillingContact1#s,@BillingContact2#s,@BillingEmail#s," & _
                                               "@BillingHomePage#s,@IsActive#s,@Notes#s,@CreateBy#s,@CreateDate#t," & _
                                               "@EditBy#s,@EditDate#t,@Stamp#n,@AcCustomerNickName#s,@DateOfBirth#d," & _
                                               "@IsMember#s,@Gender#s,@MemberNo#s,@MobileNo#s,@IdentityNo#s," & _
                                               "@MemberJoinDate#d,@MemberExpireDate#d,@MemberMarriageDate#d," & _
                                               "@AcMemberEthnicID#s,@AcMemberIncomeID#s,@AcMemberOccupationID#s," & _
                                               "@MemberPointBalance#n,@MemberPointAccumulated#n,@PriceCode#s," & _
                                               "@AcSalesmanID#s ")
            With scmdInsert
                .SetParameter("AcCustomerID", dr("Code").ToString)
                .SetParameter("AcCustomerName", dr("Name").ToString)
                .SetParameter("AcTermID", dr("CustomerTermID").ToString)
                .SetParameter("AcAreaID", dr("Area").ToString)
                .SetParameter("AcCusGroupID", dr("CardGroup").ToString)
                ' Fields the card-member row lacks get fixed values: AcCusUDGroupID is "NA", and
                ' the second fax, postal code and home page are empty strings.
                .SetParameter("AcCusUDGroupID", "NA")
                .SetParameter("BillingAddress1", dr("Address1").ToString)
                .SetParameter("BillingAddress2", dr("Address2").ToString)
                .SetParameter("BillingAddress3", dr("Address3").ToString)
                .SetParameter("BillingAddress4", dr("Address4").ToString)
                .SetParameter("BillingTel1", dr("Tel1").ToString)
                .SetParameter("BillingTel2", dr("Tel2").ToString)
                .SetParameter("BillingFax1", dr("Fax").ToString)
                .SetParameter("BillingFax2", String.Empty)
                .SetParameter("BillingPostalCode", String.Empty)
                .SetParameter("BillingContact1", dr("Contact1").ToString)
                .SetParameter("BillingContact2", dr("Contact2").ToString)
                .SetParameter("BillingEmail", dr("Email").ToString)
                .SetParameter("BillingHomePage", String.Empty)
                .SetParameter("IsActive", dr("Active").ToString)
                .SetParameter("Notes", dr("Notes").ToString)

                .SetParameter("CreateBy", dr("CreateBy").ToString)
                .SetParameter("CreateDate", dr("CreateDate").ToString)
                .SetParameter("EditBy", dr("EditBy").ToString)
                .SetParameter("EditDate", dr("EditDate").ToString)
                ' Stamp is always 0 in this direction.
                .SetParameter("Stamp", 0)
                .SetParameter("AcCustomerNickName", dr("Name1").ToString)
                ' An empty DOB, which includes a DBNull column since its ToString is empty, is
                ' replaced by the string 1899-01-01; any non-empty value passes through unchanged.
                If dr("DOB").ToString = String.Empty Then
                    .SetParameter("DateOfBirth", "1899-01-01")
                Else
                    .SetParameter("DateOfBirth", dr("DOB").ToString)
                End If
                .SetParameter("IsMember", "Y")
                .SetParameter("Gender", dr("Gender").ToString)
                .SetParameter("MemberNo", dr("MemberNo").ToString)
                .SetParameter("MobileNo", dr("HandPhone").ToString)
                .SetParameter("IdentityNo", dr("IcNo").ToString)
                ' Join and expiry dates get no default, so an empty value is passed on as an empty
                ' string.
                .SetParameter("MemberJoinDate", dr("JoinDate").ToString)
                .SetParameter("MemberExpireDate", dr("ExpireDate").ToString)
                ' Marriage date follows the same rule as DOB: empty becomes 1899-01-01.
                If dr("MarriageDate").ToString = String.Empty Then
                    .SetParameter("MemberMarriageDate", "1899-01-01")
                Else
                    .SetParameter("MemberMarriageDate", dr("MarriageDate").ToString)
                End If
                .SetParameter("AcMemberEthnicID", dr("Race").ToString)
                ' Empty income and occupation codes become "NA", matching the fixed
                ' AcCusUDGroupID; Race has no such default.
                If dr("IncomeCode").ToString = String.Empty Then
                    .SetParameter("AcMemberIncomeID", "NA")
                Else
                    .SetParameter("AcMemberIncomeID", dr("IncomeCode").ToString)
                End If
                If dr("Occupation").ToString = String.Empty Then
                    .SetParameter("AcMemberOccupationID", "NA")
                Else
                    .SetParameter("AcMemberOccupationID", dr("Occupation").ToString)
                End If
                ' An empty point balance is sent as the number 0 instead of an empty string; a
                ' value such as "150" is passed as that string.
                If dr("PointBal1").ToString = String.Empty Then
                    .SetParameter("MemberPointBalance", 0)
                Else
                    .SetParameter("MemberPointBalance", dr("PointBal1").ToString)
                End If
                If dr("PointBal2").ToString = String.Empty Then
                    .SetParameter("MemberPointAccumulated", 0)
                Else
                    .SetParameter("MemberPointAccumulated", dr("PointBal2").ToString)
                End If
                .SetParameter("PriceCode", dr("PriceCode").ToString)
                .SetParameter("AcSalesmanID", dr("SalesPerson").ToString)


                'Execute Again
                msql.AppendLine(scmdInsert.GenerateScript(.SQL))
            End With


            ' msql is new for every row, so each script holds one generated statement, produced by
            ' GenerateScript from the command's own SQL.
            Dim eRsc As New SmartAccErrMsgList
            Try
                'Execute Insert Statement here to SQL
                Dim scmdX As New SmartCommand(msql.ToString)
                ' The script runs as a new SmartCommand; an exception from it is logged into
                ' eRscMaster and the loop continues with the next member.
                scmdX.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRsc.Add(ex.ToString)
                eRscMaster.Add(eRsc.Text)
            End Try
        Next

    End Sub

End Class
