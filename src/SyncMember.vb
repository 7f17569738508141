' Moves member (customer) data in both directions in one fixed sequence. It first reads the
' default debtor control, creditor control and currency from AcDefAcc, then sends referenced
' customer groups and changed members through SmartSQLClientCommand calls. When any customer
' linked in AcINCardCustomer changed since the last sync, it also sends the referenced ethnic
' codes into AcRace and resends those customers through the AddNewUpdateExists procedure. Last, it
' reads members back with pfICenterSyncAcCardMemberOnlySelect and writes each one as a generated
' script run by SmartCommand. Each stage resets the shared progress bar and adds failures to the
' caller's error list.
#Region "Imports"
Imports System.Text
Imports DevExpress.XtraEditors
Imports SmartAccLibrary.Module.General
Imports SmartAccLibrary
#End Region

Public Class SyncMember
    Inherits SmartSync

    ''' <summary>
    ''' The flag is kept in IsFreshDownloadAll, and in this class it only affects the final stage,
    ''' where it becomes the IsUpdateOnly parameter.
    ''' </summary>
    Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()
        IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' Stages run in a fixed order and share pbarMaster, eRscMaster and the member last-sync date.
    ''' Each stage resets the bar, so it shows only the current stage's progress. An exception
    ''' thrown for one row is recorded and the loop moves to the next row, so a single bad record
    ''' does not abort the run.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Only the first row of AcDefAcc is used, and its three values are sent unchanged with
        ' every member pushed below; if the query returns no rows, Rows(0) throws before any stage
        ' starts.
        Dim readerAcDefAcc As New SmartSQLClientCommand("Select DebtorControl, CreditorControl, Currency From AcDefAcc")
        Dim dtAcDefAcc As DataTable = readerAcDefAcc.ExecuteDataTable(eRscMaster)
        Dim strDebtorControl As String = dtAcDefAcc.Rows(0).Item("DebtorControl").ToString
        Dim strCreditorControl As String = dtAcDefAcc.Rows(0).Item("CreditorControl").ToString
        Dim strCurrencyCode As String = dtAcDefAcc.Rows(0).Item("Currency").ToString

#Region "Start Group"
        'Start Download
        Dim readerGroup As New SmartCommand("Select * From AcCusGroup a Where Exists (Select 1 From AcCustomer b Where a.AcCusGroupID = b.AcCusGroupID)")
        ' Only groups referenced by at least one AcCustomer are selected, and they are sent before
        ' the members that carry their codes in CardGroup.
        Dim dtGroup As DataTable = readerGroup.ExecuteDataTable(eRscMaster)

        'Start Upload
        pbarMaster.Position = 0
        ' Maximum equals the row count and Position rises by one before each row, e.g. 3 groups
        ' give positions 1, 2 and 3. DoEvents lets the form repaint and respond while the loop
        ' runs.
        pbarMaster.Properties.Maximum = dtGroup.Rows.Count
        For Each row As DataRow In dtGroup.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            ' Groups are sent with AcCusGroupID as Code and AcCusGroupDesc as Description, the
            ' audit fields as they stand, and IsStaff fixed at "N".
            Dim syncGroupCmd As New SmartSQLClientCommand("Exec pfICenterSyncAcCardGroupAddNewOnly @Code#s, @Description#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @IsStaff#s")
            syncGroupCmd.SetParameter("Code", row.Item("AcCusGroupID").ToString)
            syncGroupCmd.SetParameter("Description", row.Item("AcCusGroupDesc").ToString)
            syncGroupCmd.SetParameter("CreateBy", row.Item("CreateBy").ToString)
            syncGroupCmd.SetParameter("CreateDate", row.Item("CreateDate").ToString)
            syncGroupCmd.SetParameter("EditBy", row.Item("EditBy").ToString)
            syncGroupCmd.SetParameter("EditDate", row.Item("EditDate").ToString)
            syncGroupCmd.SetParameter("IsStaff", "N")

            ' eRscTranMaster exists only to wrap the exception text. Its Text is appended to
            ' eRscMaster, so the caller sees the failure while the next group is still processed.
            Dim eRscTranMaster As New SmartAccErrMsgList
            Try
                syncGroupCmd.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRscTranMaster.Add(ex.ToString)
                eRscMaster.Add(eRscTranMaster.Text)
            End Try
        Next
#End Region

        'Start Download
        Dim reader As New SmartCommand("Exec pfSyncSQLAcMemberSelect @LastSyncDate#t")
        ' The Member last-sync date is kept in dtLastSyncDate because the AcINCardCustomer query
        ' below filters on the same value.
        Dim dtLastSyncDate As DateTime = GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Member)
        reader.SetParameter("LastSyncDate", dtLastSyncDate)
        ' Rows come back with the local customer column names, which the loop maps onto the card
        ' parameters.
        Dim dtCustomers As DataTable = reader.ExecuteDataTable(eRscMaster)

        'Start Upload
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtCustomers.Rows.Count
        For Each row As DataRow In dtCustomers.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            ' Local columns are mapped onto the card parameters, e.g. AcCustomerID becomes Code,
            ' BillingTel1 becomes Tel1 and MobileNo becomes HandPhone. Debtor control, creditor
            ' control and currency come from AcDefAcc instead of the row.
            Dim syncMemberCmd As New SmartSQLClientCommand("Exec pfICenterSyncAcCardMemberAddNewOnly @Code#s, @Name#s, @CustomerTermID#s, @Area#s, @CardGroup#s, @Address1#s, @Address2#s, @Address3#s, @Address4#s, @Tel1#s, @Tel2#s, @Fax#s, @Contact1#s, @Contact2#s, @Email#s, @Homepage#s, @Active#s, @Notes#s, @DebtorControl#s, @CreditorControl#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Name1#s, @Cfg#s, @IsVehicle#s, @Currency#s, @GstCode#s, @DOB#t, @IsMember#s, @Gender#s, @MemberNo#s, @HandPhone#s, @IcNo#s, @JoinDate#t, @ExpireDate#t, @MarriageDate#t, @Race#s, @IncomeCode#s, @Occupation#s, @PointBal1#n, @PointBal2#n, @PriceCode#s, @SalesPerson#s, @IsGstRegister#s")
            With syncMemberCmd
                .SetParameter("Code", row.Item("AcCustomerID").ToString)
                .SetParameter("Name", row.Item("AcCustomerName").ToString)
                .SetParameter("CustomerTermID", row.Item("AcTermID").ToString)
                .SetParameter("Area", row.Item("AcAreaID").ToString)
                .SetParameter("CardGroup", row.Item("AcCusGroupID").ToString)
                .SetParameter("Address1", row.Item("BillingAddress1").ToString)
                .SetParameter("Address2", row.Item("BillingAddress2").ToString)
                .SetParameter("Address3", row.Item("BillingAddress3").ToString)
                .SetParameter("Address4", row.Item("BillingAddress4").ToString)
                .SetParameter("Tel1", row.Item("BillingTel1").ToString)
                .SetParameter("Tel2", row.Item("BillingTel2").ToString)
                .SetParameter("Fax", row.Item("BillingFax1").ToString)
                .SetParameter("Contact1", row.Item("BillingContact1").ToString)
                .SetParameter("Contact2", row.Item("BillingContact2").ToString)
                .SetParameter("Email", row.Item("BillingEmail").ToString)
                .SetParameter("Homepage", row.Item("BillingHomePage").ToString)
                .SetParameter("Active", row.Item("IsActive").ToString)
                .SetParameter("Notes", row.Item("Notes").ToString)
                .SetParameter("DebtorControl", strDebtorControl)
                .SetParameter("CreditorControl", strCreditorControl)
                .SetParameter("CreateBy", row.Item("CreateBy").ToString)
                .SetParameter("CreateDate", row.Item("CreateDate").ToString)
                .SetParameter("EditBy", row.Item("EditBy").ToString)
                .SetParameter("EditDate", row.Item("EditDate").ToString)
                .SetParameter("Name1", row.Item("AcCustomerNickName").ToString)
                ' Cfg receives the customer ID as well, so Code and Cfg carry the same value for
                ' each member.
                .SetParameter("Cfg", row.Item("AcCustomerID").ToString)
                ' Both member pushes in this method send IsVehicle "N" and IsMember "Y".
                .SetParameter("IsVehicle", "N")
                .SetParameter("Currency", strCurrencyCode)
                .SetParameter("GstCode", row.Item("GSTRegisterNumber").ToString)
                .SetParameter("DOB", row.Item("DateOfBirth").ToString)
                .SetParameter("IsMember", "Y")
                .SetParameter("Gender", row.Item("Gender").ToString)
                .SetParameter("MemberNo", row.Item("MemberNo").ToString)
                .SetParameter("HandPhone", row.Item("MobileNo").ToString)
                .SetParameter("IcNo", row.Item("IdentityNo").ToString)
                .SetParameter("JoinDate", row.Item("MemberJoinDate").ToString)
                .SetParameter("ExpireDate", row.Item("MemberExpireDate").ToString)
                .SetParameter("MarriageDate", row.Item("MemberMarriageDate").ToString)
                .SetParameter("Race", row.Item("AcMemberEthnicID").ToString)
                .SetParameter("IncomeCode", row.Item("AcMemberIncomeID").ToString)
                .SetParameter("Occupation", row.Item("AcMemberOccupationID").ToString)
                .SetParameter("PointBal1", row.Item("MemberPointBalance").ToString)
                .SetParameter("PointBal2", row.Item("MemberPointAccumulated").ToString)
                .SetParameter("PriceCode", row.Item("PriceCode").ToString)
                .SetParameter("SalesPerson", row.Item("AcSalesmanID").ToString)
                ' IsGstRegister is sent here but not by the AddNewUpdateExists call further down,
                ' whose parameter list ends at SalesPerson.
                .SetParameter("IsGstRegister", row.Item("IsGSTRegister").ToString)
            End With

            ' The error capture matches the group loop: the exception text is logged and the next
            ' member is sent.
            Dim eRscTranMaster As New SmartAccErrMsgList
            Try
                syncMemberCmd.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRscTranMaster.Add(ex.ToString)
                eRscMaster.Add(eRscTranMaster.Text)
            End Try
        Next

        'Start Download
        Dim readerINCardCustomer As New SmartCommand("Select a.* From AcCustomer a Join AcINCardCustomer b On a.AcCustomerID=b.CardNumber Where b.LastSyncDate >= @LastSyncDate#t")
        ' Customers are joined on CardNumber = AcCustomerID and qualify when
        ' AcINCardCustomer.LastSyncDate is on or after the stored Member date. Because the
        ' comparison is >=, a row whose LastSyncDate equals the stored date is still included.
        readerINCardCustomer.SetParameter("LastSyncDate", dtLastSyncDate)
        Dim dtINCardCustomer As DataTable = readerINCardCustomer.ExecuteDataTable(eRscMaster)

        ' When no linked customer qualifies, both the ethnic push and the second member push are
        ' skipped, and the bar is left as the previous stage set it.
        If dtINCardCustomer.Rows.Count > 0 Then
            ' Only ethnic codes used by some AcCustomer are read, and this covers all customers,
            ' not just the qualifying ones.
            Dim readerEthnic As New SmartCommand("Select * From AcMemberEthnic a Where Exists (Select 1 From AcCustomer b Where a.AcMemberEthnicID = b.AcMemberEthnicID)")
            Dim dtEthnic As DataTable = readerEthnic.ExecuteDataTable(eRscMaster)

            'Start Upload
            pbarMaster.Position = 0
            pbarMaster.Properties.Maximum = dtEthnic.Rows.Count
            For Each row As DataRow In dtEthnic.Rows
                pbarMaster.Position = pbarMaster.Position + 1
                Application.DoEvents()

                ' The insert selects its values only when no AcRace row has the same Code. Running
                ' the sync again therefore adds no duplicate codes and leaves the descriptions of
                ' existing codes untouched.
                Dim syncEthnicCmd As New SmartSQLClientCommand("Insert Into AcRace(Code,Description,CreateBy,CreateDate,EditBy,EditDate) Select @Code#s,@Description#s,@CreateBy#s,@CreateDate#t,@EditBy#s,@EditDate#t Where Not Exists (Select 1 From AcRace Where Code=@Code#s)")
                syncEthnicCmd.SetParameter("Code", row.Item("AcMemberEthnicID").ToString)
                syncEthnicCmd.SetParameter("Description", row.Item("AcMemberEthnicDesc").ToString)
                syncEthnicCmd.SetParameter("CreateBy", row.Item("CreateBy").ToString)
                syncEthnicCmd.SetParameter("CreateDate", row.Item("CreateDate").ToString)
                syncEthnicCmd.SetParameter("EditBy", row.Item("EditBy").ToString)
                syncEthnicCmd.SetParameter("EditDate", row.Item("EditDate").ToString)

                Dim eRscTranMaster As New SmartAccErrMsgList
                Try
                    syncEthnicCmd.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    eRscTranMaster.Add(ex.ToString)
                    eRscMaster.Add(eRscTranMaster.Text)
                End Try
            Next


            'Start Upload
            pbarMaster.Position = 0
            ' Rows here use the same column mapping as the earlier member loop; only the procedure
            ' and the missing IsGstRegister differ.
            pbarMaster.Properties.Maximum = dtINCardCustomer.Rows.Count
            For Each row As DataRow In dtINCardCustomer.Rows
                pbarMaster.Position = pbarMaster.Position + 1
                Application.DoEvents()

                Dim syncMemberCmd As New SmartSQLClientCommand("Exec pfICenterSyncAcCardMemberAddNewUpdateExists @Code#s, @Name#s, @CustomerTermID#s, @Area#s, @CardGroup#s, @Address1#s, @Address2#s, @Address3#s, @Address4#s, @Tel1#s, @Tel2#s, @Fax#s, @Contact1#s, @Contact2#s, @Email#s, @Homepage#s, @Active#s, @Notes#s, @DebtorControl#s, @CreditorControl#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Name1#s, @Cfg#s, @IsVehicle#s, @Currency#s, @GstCode#s, @DOB#t, @IsMember#s, @Gender#s, @MemberNo#s, @HandPhone#s, @IcNo#s, @JoinDate#t, @ExpireDate#t, @MarriageDate#t, @Race#s, @IncomeCode#s, @Occupation#s, @PointBal1#n, @PointBal2#n, @PriceCode#s, @SalesPerson#s")
                With syncMemberCmd
                    .SetParameter("Code", row.Item("AcCustomerID").ToString)
                    .SetParameter("Name", row.Item("AcCustomerName").ToString)
                    .SetParameter("CustomerTermID", row.Item("AcTermID").ToString)
                    .SetParameter("Area", row.Item("AcAreaID").ToString)
                    .SetParameter("CardGroup", row.Item("AcCusGroupID").ToString)
                    .SetParameter("Address1", row.Item("BillingAddress1").ToString)
                    .SetParameter("Address2", row.Item("BillingAddress2").ToString)
                    .SetParameter("Address3", row.Item("BillingAddress3").ToString)
                    .SetParameter("Address4", row.Item("BillingAddress4").ToString)
                    .SetParameter("Tel1", row.Item("BillingTel1").ToString)
                    .SetParameter("Tel2", row.Item("BillingTel2").ToString)
                    .SetParameter("Fax", row.Item("BillingFax1").ToString)
                    .SetParameter("Contact1", row.Item("BillingContact1").ToString)
                    .SetParameter("Contact2", row.Item("BillingContact2").ToString)
                    .SetParameter("Email", row.Item("BillingEmail").ToString)
                    .SetParameter("Homepage", row.Item("BillingHomePage").ToString)
                    .SetParameter("Active", row.Item("IsActive").ToString)
                    .SetParameter("Notes", row.Item("Notes").ToString)
                    .SetParameter("DebtorControl", strDebtorControl)
                    .SetParameter("CreditorControl", strCreditorControl)
                    .SetParameter("CreateBy", row.Item("CreateBy").ToString)
                    .SetParameter("CreateDate", row.Item("CreateDate").ToString)
                    .SetParameter("EditBy", row.Item("EditBy").ToString)
                    .SetParameter("EditDate", row.Item("EditDate").ToString)
                    .SetParameter("Name1", row.Item("AcCustomerNickName").ToString)
                    .SetParameter("Cfg", row.Item("AcCustomerID").ToString)
                    .SetParameter("IsVehicle", "N")
                    .SetParameter("Currency", strCurrencyCode)
                    .SetParameter("GstCode", row.Item("GSTRegisterNumber").ToString)
                    .SetParameter("DOB", row.Item("DateOfBirth").ToString)
                    .SetParameter("IsMember", "Y")
                    .SetParameter("Gender", row.Item("Gender").ToString)
                    .SetParameter("MemberNo", row.Item("MemberNo").ToString)
                    .SetParameter("HandPhone", row.Item("MobileNo").ToString)
                    .SetParameter("IcNo", row.Item("IdentityNo").ToString)
                    .SetParameter("JoinDate", row.Item("MemberJoinDate").ToString)
                    .SetParameter("ExpireDate", row.Item("MemberExpireDate").ToString)
                    .SetParameter("MarriageDate", row.Item("MemberMarriageDate").ToString)
                    .SetParameter("Race", row.Item("AcMemberEthnicID").ToString)
                    .SetParameter("IncomeCode", row.Item("AcMemberIncomeID").ToString)
                    .SetParameter("Occupation", row.Item("AcMemberOccupationID").ToString)
                    .SetParameter("PointBal1", row.Item("MemberPointBalance").ToString)
                    .SetParameter("PointBal2", row.Item("MemberPointAccumulated").ToString)
                    .SetParameter("PriceCode", row.Item("PriceCode").ToString)
                    .SetParameter("SalesPerson", row.Item("AcSalesmanID").ToString)
                End With

                Dim eRscTranMaster As New SmartAccErrMsgList
                Try
                    syncMemberCmd.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    eRscTranMaster.Add(ex.ToString)
                    eRscMaster.Add(eRscTranMaster.Text)
                End Try
            Next
        End If

        ' The last stage reads in the other direction: rows come back with card-side names (Code,
        ' Name, Tel1) filtered by client socket, the IsUpdateOnly flag and the Member last-sync
        ' date. That date is fetched again here rather than taken from dtLastSyncDate.
        Dim readerServerData As New SmartSQLClientCommand("Exec pfICenterSyncAcCardMemberOnlySelect @AcClientSocketID#s, @IsUpdateOnly#s, @LastSyncDate#t")
        readerServerData.SetParameter("AcClientSocketID", AcClientSocketID)
        readerServerData.SetParameter("LastSyncDate", GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Member))
        ' A fresh download sends IsUpdateOnly "N"; any other run sends "Y".
        If IsFreshDownloadAll Then
            readerServerData.SetParameter("IsUpdateOnly", "N")
        Else
            readerServerData.SetParameter("IsUpdateOnly", "Y")
        End If
        ' dtServerData is replaced here and read only by the loop below in this method.
        dtServerData = readerServerData.ExecuteDataTable(eRscMaster)

        'Start Upload
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = dtServerData.Rows.Count

        ' Only whether AcCustomerSQLPointCutOffDate has any row matters. The result is fixed once
        ' as strPointCutOff, so every row below gets the same IsCutOff value, e.g. an empty table
        ' gives "N" for all rows.
        Dim readerPointCutOffDate As New SmartCommand("Select 1 as rCount From AcCustomerSQLPointCutOffDate")
        Dim dtPointCutOffDate As DataTable = readerPointCutOffDate.ExecuteDataTable(eRscMaster)

        Dim strPointCutOff As String = "N"
        If dtPointCutOffDate.Rows.Count > 0 Then
            strPointCutOff = "Y"
        End If

        For Each row As DataRow In dtServerData.Rows
            pbarMaster.Position = pbarMaster.Position + 1
            Application.DoEvents()

            Dim SQL As New StringBuilder
            ' Card-side columns are mapped back to customer columns, the reverse of the earlier
            ' pushes: Code to AcCustomerID, HandPhone to MobileNo and Name1 to AcCustomerNickName.
            ' Fields with no source get constants: AcCusUDGroupID "NA", empty BillingFax2,
            ' BillingPostalCode and BillingHomePage, and Stamp 0.
            Dim syncCmd As New SmartCommand("Exec pfSyncSQLAcCustomerAddNewUpdateExists @AcCustomerID#s,@AcCustomerName#s,@AcTermID#s,@AcAreaID#s,@AcCusGroupID#s,@AcCusUDGroupID#s,@BillingAddress1#s,@BillingAddress2#s,@BillingAddress3#s,@BillingAddress4#s,@BillingTel1#s,@BillingTel2#s,@BillingFax1#s,@BillingFax2#s,@BillingPostalCode#s,@BillingContact1#s,@BillingContact2#s,@BillingEmail#s,@BillingHomePage#s,@IsActive#s,@Notes#s,@CreateBy#s,@CreateDate#t,@EditBy#s,@EditDate#t,@Stamp#n,@AcCustomerNickName#s,@DateOfBirth#d,@IsMember#s,@Gender#s,@MemberNo#s,@MobileNo#s,@IdentityNo#s,@MemberJoinDate#d,@MemberExpireDate#d,@MemberMarriageDate#d,@AcMemberEthnicID#s,@AcMemberIncomeID#s,@AcMemberOccupationID#s,@MemberPointBalance#n,@MemberPointAccumulated#n,@PriceCode#s,@AcSalesmanID#s,@IsCutOff#s,@IsGSTRegister#s,@GSTRegisterNumber#s")
            With syncCmd
                .SetParameter("AcCustomerID", row.Item("Code").ToString)
                .SetParameter("AcCustomerName", row.Item("Name").ToString)
                .SetParameter("AcTermID", row.Item("CustomerTermID").ToString)
                .SetParameter("AcAreaID", row.Item("Area").ToString)
                .SetParameter("AcCusGroupID", row.Item("CardGroup").ToString)
                .SetParameter("AcCusUDGroupID", "NA")
                .SetParameter("BillingAddress1", row.Item("Address1").ToString)
                .SetParameter("BillingAddress2", row.Item("Address2").ToString)
                .SetParameter("BillingAddress3", row.Item("Address3").ToString)
                .SetParameter("BillingAddress4", row.Item("Address4").ToString)
                .SetParameter("BillingTel1", row.Item("Tel1").ToString)
                .SetParameter("BillingTel2", row.Item("Tel2").ToString)
                .SetParameter("BillingFax1", row.Item("Fax").ToString)
                .SetParameter("BillingFax2", String.Empty)
                .SetParameter("BillingPostalCode", String.Empty)
                .SetParameter("BillingContact1", row.Item("Contact1").ToString)
                .SetParameter("BillingContact2", row.Item("Contact2").ToString)
                .SetParameter("BillingEmail", row.Item("Email").ToString)
                .SetParameter("BillingHomePage", String.Empty)
                .SetParameter("IsActive", row.Item("Active").ToString)
                .SetParameter("Notes", row.Item("Notes").ToString)
                .SetParameter("CreateBy", row.Item("CreateBy").ToString)
                .SetParameter("CreateDate", row.Item("CreateDate").ToString)
                .SetParameter("EditBy", row.Item("EditBy").ToString)
                .SetParameter("EditDate", row.Item("EditDate").ToString)
                .SetParameter("Stamp", 0)
                .SetParameter("AcCustomerNickName", row.Item("Name1").ToString)
                ' An empty date, including a DBNull column whose ToString is empty, is replaced by
                ' the literal "1899-01-01", and JoinDate, ExpireDate and MarriageDate below follow
                ' the same rule. Any other DOB is passed on as its string form.
                If row.Item("DOB").ToString = String.Empty Then
                    .SetParameter("DateOfBirth", "1899-01-01")
                Else
                    .SetParameter("DateOfBirth", row.Item("DOB").ToString)
                End If
                .SetParameter("IsMember", "Y")
                .SetParameter("Gender", row.Item("Gender").ToString)
                .SetParameter("MemberNo", row.Item("MemberNo").ToString)
                .SetParameter("MobileNo", row.Item("HandPhone").ToString)
                .SetParameter("IdentityNo", row.Item("IcNo").ToString)
                If row.Item("JoinDate").ToString = String.Empty Then
                    .SetParameter("MemberJoinDate", "1899-01-01")
                Else
                    .SetParameter("MemberJoinDate", row.Item("JoinDate").ToString)
                End If
                If row.Item("ExpireDate").ToString = String.Empty Then
                    .SetParameter("MemberExpireDate", "1899-01-01")
                Else
                    .SetParameter("MemberExpireDate", row.Item("ExpireDate").ToString)
                End If
                If row.Item("MarriageDate").ToString = String.Empty Then
                    .SetParameter("MemberMarriageDate", "1899-01-01")
                Else
                    .SetParameter("MemberMarriageDate", row.Item("MarriageDate").ToString)
                End If
                .SetParameter("AcMemberEthnicID", row.Item("Race").ToString)
                ' Empty income and occupation codes become "NA" rather than an empty string, e.g.
                ' an Occupation of "" is sent as "NA".
                If row.Item("IncomeCode").ToString = String.Empty Then
                    .SetParameter("AcMemberIncomeID", "NA")
                Else
                    .SetParameter("AcMemberIncomeID", row.Item("IncomeCode").ToString)
                End If
                If row.Item("Occupation").ToString = String.Empty Then
                    .SetParameter("AcMemberOccupationID", "NA")
                Else
                    .SetParameter("AcMemberOccupationID", row.Item("Occupation").ToString)
                End If
                ' An empty point balance is sent as the number 0, otherwise as the column's text;
                ' PointBal2 follows the same rule.
                If row.Item("PointBal1").ToString = String.Empty Then
                    .SetParameter("MemberPointBalance", 0)
                Else
                    .SetParameter("MemberPointBalance", row.Item("PointBal1").ToString)
                End If
                If row.Item("PointBal2").ToString = String.Empty Then
                    .SetParameter("MemberPointAccumulated", 0)
                Else
                    .SetParameter("MemberPointAccumulated", row.Item("PointBal2").ToString)
                End If
                .SetParameter("PriceCode", row.Item("PriceCode").ToString)
                .SetParameter("AcSalesmanID", row.Item("SalesPerson").ToString)
                .SetParameter("IsCutOff", strPointCutOff)
                ' The GST flag comes from the number: a non-empty GstCode gives "Y" and an empty
                ' one gives "N". The number itself is sent either way, so "" yields IsGSTRegister
                ' "N" and an empty GSTRegisterNumber.
                If row.Item("GstCode").ToString = String.Empty Then
                    .SetParameter("IsGSTRegister", "N")
                Else
                    .SetParameter("IsGSTRegister", "Y")
                End If
                .SetParameter("GSTRegisterNumber", row.Item("GstCode").ToString)
            End With

            ' GenerateScript turns the call into script text, which then runs as a new
            ' SmartCommand, one script per row, instead of syncCmd being executed directly.
            SQL.AppendLine(syncCmd.GenerateScript(syncCmd.SQL))


            ' A failing row is logged to eRscMaster and the loop continues, so later members are
            ' still written.
            Dim eRscTranMaster As New SmartAccErrMsgList
            Try
                Dim commandMaster As New SmartCommand(SQL.ToString)
                commandMaster.ExecuteNonQueryCommand(eRscMaster)
            Catch ex As Exception
                eRscTranMaster.Add(ex.ToString)
                eRscMaster.Add(eRscTranMaster.Text)
            End Try
        Next
    End Sub
End Class
