' Uploads deposit documents to the SmartSQL server and then runs a server-side posting procedure.
' SynchronizeData sets the posting fields, then calls DoAutoPostingInDetail, which fetches the
' documents waiting for confirmation. For each document it builds one transactional script of
' header, item and payment insert calls and sends that script through SmartSQLClient. A second
' script that confirms the document's header rows runs only when the send raised no exception and
' returned no error. Errors are gathered in the caller's eRscMaster list with help from
' AppendErrors, and the progress bar moves one step per document.
Imports System.Text
Imports SmartAccLibrary
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Uses members inherited from SmartSync: dtServerData, GetCompanyID, AcClientSocketID and
''' IsFreshDownloadAll are used here but not declared in this class.
''' </summary>
Public Class SyncDepositSales
    Inherits SmartSync

#Region "Member Variables"
    ''' <summary>
    ''' Values are SUMMARY = 1 and DETAIL = 2, the second taking the next number implicitly;
    ''' DoInitSettings picks DETAIL.
    ''' </summary>
    Private Enum enumSmartSQLPostingMethod
        SUMMARY = 1
        DETAIL
    End Enum

    ''' <summary>
    ''' Values are AUTO = 1 and MANUAL = 2; DoInitSettings picks AUTO.
    ''' </summary>
    Private Enum enumSmartSQLPostingAction
        AUTO = 1
        MANUAL
    End Enum

#End Region

#Region "Properies"
    ''' <summary>
    ''' Set to AUTO by DoInitSettings at the start of every SynchronizeData call; no other member
    ''' here assigns it.
    ''' </summary>
    Private FPostingAction As enumSmartSQLPostingAction

    ''' <summary>
    ''' Set to DETAIL by DoInitSettings, together with FPostingAction, before any upload work
    ''' begins.
    ''' </summary>
    Private FPostingMethod As enumSmartSQLPostingMethod

#End Region

#Region "Constructors"
    ''' <summary>
    ''' DownloadAll is only stored in the inherited IsFreshDownloadAll flag; no upload or posting
    ''' work happens until SynchronizeData is called.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        MyBase.New()

        Me.IsFreshDownloadAll = DownloadAll
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Works in a fixed order: settings, then per-document upload and confirmation, then the
    ''' PfPostICenterDepositUpload procedure on the server. The final procedure still runs when
    ''' single documents failed to upload, because those failures are only recorded in eRscMaster.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Resets the posting fields to AUTO and DETAIL before any upload work.
        Call Me.DoInitSettings(eRscMaster)

        ' Called outside the Try below. An exception thrown in here leaves SynchronizeData at
        ' once, so the server procedure is not run. A failed conversion of a null column is one
        ' such exception.
        Call Me.DoAutoPostingInDetail(pbarMaster, eRscMaster)

        ' Covers only the final procedure call: errors it returns go through AppendErrors, and
        ' exceptions go to the Catch.
        Try

            ' Using disposes the command once the call returns or throws.
            Using cmdM As New SqlCommand

                With cmdM
                    .CommandType = CommandType.Text

                    ' Sent as plain text without parameters.
                    .CommandText = "Exec PfPostICenterDepositUpload"
                    ' SqlCommand.CommandTimeout counts seconds, so 60000 is about 16.7 hours
                    ' (60000 / 3600).
                    .CommandTimeout = 60000
                    ' Errors in the returned list are added to eRscMaster, after any that
                    ' DoAutoPostingInDetail put into it.
                    Call Me.AppendErrors(eRscMaster, SmartSQLClient.Instance.ExecuteNonQuery(cmdM))
                End With

            End Using

        Catch ex As Exception
            ' Only exceptions raised by the call land here; errors returned as a list were already
            ' merged by AppendErrors. ex.ToString keeps the exception type and stack trace in the
            ' message.
            eRscMaster.Add("Error on PfPostICenterSalesUpload." & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fixes the posting action to AUTO and the method to DETAIL; eRscMaster is taken as a
    ''' parameter but nothing is added to it here.
    ''' </summary>
    Private Sub DoInitSettings(ByRef eRscMaster As SmartAccErrMsgList)
        Me.FPostingAction = enumSmartSQLPostingAction.AUTO
        Me.FPostingMethod = enumSmartSQLPostingMethod.DETAIL
    End Sub

    ''' <summary>
    ''' For each waiting document, this builds one script of header, item and payment inserts
    ''' and sends it to the server. It then confirms the document locally if the send raised no
    ''' exception and returned no error.
    ''' </summary>
    Private Sub DoAutoPostingInDetail(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        ' Selects the documents waiting for confirmation for this company and client socket. Each
        ' returned row's DocumentNo drives one pass of the loop below.
        Dim smartCmdMaster As New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositToConfirmSelect @AcCompanyID#s, @AcClientSocketSQLID#s")
        smartCmdMaster.SetParameter("AcCompanyID", Me.GetCompanyID)
        smartCmdMaster.SetParameter("AcClientSocketSQLID", Me.AcClientSocketID)
        ' The result replaces the inherited dtServerData table, so its earlier content is lost and
        ' this list of documents stays there after the method returns.
        Me.dtServerData = smartCmdMaster.ExecuteDataTable(eRscMaster)

        ' The bar is reset and scaled to the document count. With 5 documents, Maximum is 5 and
        ' Position climbs from 1 to 5, one step at the start of each pass. With none, Maximum is 0
        ' and the loop body never runs.
        pbarMaster.Position = 0
        pbarMaster.Properties.Maximum = Me.dtServerData.Rows.Count

        For Each drMaster As DataRow In Me.dtServerData.Rows
            pbarMaster.Position += 1
            ' Lets the form repaint the bar and handle pending window messages between documents;
            ' this also means user input can be processed while the loop is still running.
            Application.DoEvents()

            ' VB does not reinitialise a local declared inside a loop without a value, so it keeps
            ' the previous pass's value; it is set to False explicitly before each send below.
            Dim IsUploadFail As Boolean
            ' Fetches the header rows for this document. One master DocumentNo can yield several
            ' rows, and each gets its own header, item, payment and confirm statements in the same
            ' script.
            Dim smartCmdDetailsDef As SmartCommand = New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositAsDetailAutoSelect @DocumentNo#s")
            smartCmdDetailsDef.SetParameter("DocumentNo", drMaster("DocumentNo").ToString)
            ' sb collects the insert script sent as one batch. SBPostId collects the confirm
            ' calls, kept apart so they run only after that batch succeeds.
            Dim sb As StringBuilder = New StringBuilder
            Dim SBPostId = New StringBuilder

            ' Gets the same eRscMaster list that the rest of the run writes to; the loop below
            ' works on whatever rows come back.
            Dim dtTable As DataTable = smartCmdDetailsDef.ExecuteDataTable(eRscMaster)
            ' The transaction wrapper is written only when there are header rows, matching the
            ' COMMIT test after the loop.
            Dim ischecking As Boolean = dtTable.Rows.Count > 0
            If ischecking Then
                ' NOCOUNT stops each insert from returning a row-count message inside the batch.
                sb.AppendLine("SET NOCOUNT ON")
                ' With XACT_ABORT ON, SQL Server rolls back the whole transaction on a run-time
                ' error, so either every insert for this document is kept or none is.
                sb.AppendLine("SET XACT_ABORT ON")
                ' The transaction spans all header rows of this one document, not the whole run,
                ' so a failure here leaves documents from earlier passes committed.
                sb.AppendLine("BEGIN TRAN")
            End If

            ' Each header row appends, in this order, its header insert, its item inserts and its
            ' payment inserts to sb; its confirm call goes to SBPostId instead.
            For Each drDetail As DataRow In dtTable.Rows

                ' Builds the header insert as a parameterised call. It is not executed here; it
                ' becomes script text once all parameters are set.
                Dim smartCmdDetails As SmartCommand = New SmartCommand("Exec pfICenterSyncAcCSMDepositiCenterUploadInsert @DocumentNo#s, @CardID#s, @DocumentDate#d, @SalesPerson#s, @Area#s, @ShipVia#s, @ShipAttention#s, @ShipAddress1#s, @ShipAddress2#s, @ShipAddress3#s, @ShipAddress4#s, @ShipTel1#s, @ShipTel2#s, @Amount#n, @Discount#n, @Tax#n, @Remark#s, @JobNo#s, @ControlAccount#s, @ControlDepartment#s, @DiscountAccount#s, @DiscountDepartment#s, @TaxAccount#s, @TaxDepartment#s, @TrxDate#d, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Counter#s, @Mirror_Front#s, @Mirror_Side1#s, @Mirror_Side2#s, @Mirror_Side3#s, @Mirror_Back#s, @Mirror_7Half#s, @Mirror_Other#s, @Install_Front_By#s, @Install_Side1_By#s, @Install_Side2_By#s, @Install_Side3_By#s, @Install_Back_By#s, @Install_7Half_By#s, @Install_Other_By#s, @Mechanic#s, @NewMileage#n, @LastMileage#n, @SalesOrder#s, @Package#s, @Card#n, @CardAccount#s, @BankCharges#n, @BankChargesAcc#s, @Cash#n, @Other#n, @OtherAccount#s, @DepositDate#d, @ReceiptNo#s, @Deposit#n, @CashDepartment#s, @CashRemark#s, @CardDepartment#s, @CardRemark#s, @OtherDepartment#s, @OtherRemark#s, @BankChargesDept#s, @BankChargesRemark#s, @ServiceID#s, @ServiceDesc#s, @TableNo#s, @POSCash#n, @Terminal#s, @Cashier#s, @TotalQty#n, @IsHold#s, @Tax1#n, @Tax1Account#s, @Tax1Department#s, @BankChargesType#s, @ReceiptType#s, @AllowPoint#s, @Point1#n, @Point2#n, @Point3#n, @PointMethod#s, @CollectionDate#d, @Points#n, @PointAmount#n, @Currency#s, @ExchangeRate#n, @IsPOS#s, @ExcludeDiscount#s, @Void#s, @CreditTermLogin#s, @ControlComm#n, @CardComm#n, @OtherComm#n, @Change#n, @OtherBalAcc#s, @OtherBalDept#s, @VatDate#d, @VatTrxDate#d, @IsEnableVat#s, @IsVatInclude#s, @VatType#s, @VatRate#n, @ApprovalCode#s, @CardType#s, @SupervisorLogin#s, @DocumentTime#d, @CardNo#s, @OtherBalance#n, @Point4#n, @VoidLogin#s, @DiscountLogin#s, @HandPhone#s, @VoucherAccount#s, @VoucherDepartment#s, @Voucher#n, @VoucherRemark#s, @CouponAccount#s, @CouponDepartment#s, @Coupon#n, @CouponRemark#s, @IsMemDay#s, @IsMemBonus#s, @sAllowGST#s, @fGSTAmt#n, @fGSTRate#n, @GSTAcc#s, @GSTDept#s, @DeleteLogin#s, @fLocalGSTAmt#n, @IsOnlineVOC#s, @IsRoundCents#s, @RoundAmt#n, @RoundDept#s, @RoundAcc#s, @RefundReceiptNo#s, @IsGstReg#s, @IsGstPrice#s, @CentsAdj#n, @LocalCentsAdj#n, @fGstAdj#n, @fLocalGstAdj#n, @IsIntegrate#s, @DepositNo#s, @IsCheque#s, @DocumentStatus#s, @RefNo#s, @DepositCollectionDate#t, @IsDepositVoid#s, @DepositRemark#s, @IsDepositRefund#s")
                With smartCmdDetails
                    ' Text columns go through ToString, which turns a database null into an empty
                    ' string, so null text never stops the run.
                    .SetParameter("DocumentNo", drDetail("DocumentNo").ToString)
                    .SetParameter("CardID", drDetail("CardID").ToString)
                    ' Convert.ToDateTime throws InvalidCastException on a DBNull value, and so do
                    ' Convert.ToDecimal and Convert.ToInt32 below. This method does not catch such
                    ' an exception, so it ends the whole run, including the later server
                    ' procedure.
                    .SetParameter("DocumentDate", Convert.ToDateTime(drDetail("DocumentDate")))
                    .SetParameter("SalesPerson", drDetail("SalesPerson").ToString)
                    .SetParameter("Area", drDetail("Area").ToString)
                    .SetParameter("ShipVia", drDetail("ShipVia").ToString)
                    .SetParameter("ShipAttention", drDetail("ShipAttention").ToString)
                    .SetParameter("ShipAddress1", drDetail("ShipAddress1").ToString)
                    .SetParameter("ShipAddress2", drDetail("ShipAddress2").ToString)
                    .SetParameter("ShipAddress3", drDetail("ShipAddress3").ToString)
                    .SetParameter("ShipAddress4", drDetail("ShipAddress4").ToString)
                    .SetParameter("ShipTel1", drDetail("ShipTel1").ToString)
                    .SetParameter("ShipTel2", drDetail("ShipTel2").ToString)
                    ' Money and quantity columns are passed as Decimal, so their values keep their
                    ' scale, such as 12.50, without floating-point rounding.
                    .SetParameter("Amount", Convert.ToDecimal(drDetail("Amount")))
                    .SetParameter("Discount", Convert.ToDecimal(drDetail("Discount")))
                    .SetParameter("Tax", Convert.ToDecimal(drDetail("Tax")))
                    .SetParameter("Remark", drDetail("Remark").ToString)
                    .SetParameter("JobNo", drDetail("JobNo").ToString)
                    .SetParameter("ControlAccount", drDetail("ControlAccount").ToString)
                    .SetParameter("ControlDepartment", drDetail("ControlDepartment").ToString)
                    .SetParameter("DiscountAccount", drDetail("DiscountAccount").ToString)
                    .SetParameter("DiscountDepartment", drDetail("DiscountDepartment").ToString)
                    .SetParameter("TaxAccount", drDetail("TaxAccount").ToString)
                    .SetParameter("TaxDepartment", drDetail("TaxDepartment").ToString)
                    .SetParameter("TrxDate", Convert.ToDateTime(drDetail("TrxDate")))
                    .SetParameter("CreateBy", drDetail("CreateBy").ToString)
                    .SetParameter("CreateDate", Convert.ToDateTime(drDetail("CreateDate")))
                    .SetParameter("EditBy", drDetail("EditBy").ToString)
                    .SetParameter("EditDate", Convert.ToDateTime(drDetail("EditDate")))
                    .SetParameter("Counter", drDetail("Counter").ToString)
                    .SetParameter("Mirror_Front", drDetail("Mirror_Front").ToString())
                    .SetParameter("Mirror_Side1", drDetail("Mirror_Side1").ToString())
                    .SetParameter("Mirror_Side2", drDetail("Mirror_Side2").ToString())
                    .SetParameter("Mirror_Side3", drDetail("Mirror_Side3").ToString())
                    .SetParameter("Mirror_Back", drDetail("Mirror_Back").ToString())
                    .SetParameter("Mirror_7Half", drDetail("Mirror_7Half").ToString())
                    .SetParameter("Mirror_Other", drDetail("Mirror_Other").ToString())
                    .SetParameter("Install_Front_By", drDetail("Install_Front_By").ToString())
                    .SetParameter("Install_Side1_By", drDetail("Install_Side1_By").ToString())
                    .SetParameter("Install_Side2_By", drDetail("Install_Side2_By").ToString())
                    .SetParameter("Install_Side3_By", drDetail("Install_Side3_By").ToString())
                    .SetParameter("Install_Back_By", drDetail("Install_Back_By").ToString())
                    .SetParameter("Install_7Half_By", drDetail("Install_7Half_By").ToString())
                    .SetParameter("Install_Other_By", drDetail("Install_Other_By").ToString())
                    .SetParameter("Mechanic", drDetail("Mechanic").ToString())
                    ' Convert.ToInt32 rounds a fractional value to the nearest even integer, so
                    ' 1200.5 becomes 1200 and 1201.5 becomes 1202; a value beyond the Int32 range
                    ' throws OverflowException.
                    .SetParameter("NewMileage", Convert.ToInt32(drDetail("NewMileage")))
                    .SetParameter("LastMileage", Convert.ToInt32(drDetail("LastMileage")))
                    .SetParameter("SalesOrder", drDetail("SalesOrder").ToString())
                    .SetParameter("Package", drDetail("Package").ToString())
                    .SetParameter("Card", Convert.ToDecimal(drDetail("Card")))
                    .SetParameter("CardAccount", drDetail("CardAccount").ToString())
                    .SetParameter("BankCharges", Convert.ToDecimal(drDetail("BankCharges")))
                    .SetParameter("BankChargesAcc", drDetail("BankChargesAcc").ToString())
                    .SetParameter("Cash", Convert.ToDecimal(drDetail("Cash")))
                    .SetParameter("Other", Convert.ToDecimal(drDetail("Other")))
                    .SetParameter("OtherAccount", drDetail("OtherAccount").ToString())
                    .SetParameter("DepositDate", Convert.ToDateTime(drDetail("DepositDate")))
                    .SetParameter("ReceiptNo", drDetail("ReceiptNo").ToString())
                    .SetParameter("Deposit", Convert.ToDecimal(drDetail("Deposit")))
                    .SetParameter("CashDepartment", drDetail("CashDepartment").ToString())
                    .SetParameter("CashRemark", drDetail("CashRemark").ToString())
                    .SetParameter("CardDepartment", drDetail("CardDepartment").ToString())
                    .SetParameter("CardRemark", drDetail("CardRemark").ToString())
                    .SetParameter("OtherDepartment", drDetail("OtherDepartment").ToString())
                    .SetParameter("OtherRemark", drDetail("OtherRemark").ToString())
                    .SetParameter("BankChargesDept", drDetail("BankChargesDept").ToString())
                    .SetParameter("BankChargesRemark", drDetail("BankChargesRemark").ToString())
                    .SetParameter("ServiceID", drDetail("ServiceID").ToString())
                    .SetParameter("ServiceDesc", drDetail("ServiceDesc").ToString())
                    .SetParameter("TableNo", drDetail("TableNo").ToString())
                    .SetParameter("POSCash", Convert.ToDecimal(drDetail("POSCash")))
                    .SetParameter("Terminal", drDetail("Terminal").ToString())
                    .SetParameter("Cashier", drDetail("Cashier").ToString())
                    .SetParameter("TotalQty", Convert.ToDecimal(drDetail("TotalQty")))
                    .SetParameter("IsHold", drDetail("IsHold").ToString())
                    .SetParameter("Tax1", Convert.ToDecimal(drDetail("Tax1")))
                    .SetParameter("Tax1Account", drDetail("Tax1Account").ToString())
                    .SetParameter("Tax1Department", drDetail("Tax1Department").ToString())
                    .SetParameter("BankChargesType", drDetail("BankChargesType").ToString())
                    .SetParameter("ReceiptType", drDetail("ReceiptType").ToString())
                    .SetParameter("AllowPoint", drDetail("AllowPoint").ToString())
                    .SetParameter("Point1", Convert.ToDecimal(drDetail("Point1")))
                    .SetParameter("Point2", Convert.ToDecimal(drDetail("Point2")))
                    .SetParameter("Point3", Convert.ToDecimal(drDetail("Point3")))
                    .SetParameter("PointMethod", drDetail("PointMethod").ToString())
                    .SetParameter("CollectionDate", Convert.ToDateTime(drDetail("CollectionDate")))
                    .SetParameter("Points", Convert.ToDecimal(drDetail("Points")))
                    .SetParameter("PointAmount", Convert.ToDecimal(drDetail("PointAmount")))
                    .SetParameter("Currency", drDetail("Currency").ToString())
                    .SetParameter("ExchangeRate", Convert.ToDecimal(drDetail("ExchangeRate")))
                    .SetParameter("IsPOS", drDetail("IsPOS").ToString())
                    .SetParameter("ExcludeDiscount", drDetail("ExcludeDiscount").ToString())
                    .SetParameter("Void", drDetail("Void").ToString())
                    .SetParameter("CreditTermLogin", drDetail("CreditTermLogin").ToString())
                    .SetParameter("ControlComm", drDetail("ControlComm").ToString())
                    .SetParameter("CardComm", drDetail("CardComm").ToString())
                    .SetParameter("OtherComm", drDetail("OtherComm").ToString())
                    .SetParameter("Change", Convert.ToDecimal(drDetail("Change")))
                    .SetParameter("OtherBalAcc", drDetail("OtherBalAcc").ToString())
                    .SetParameter("OtherBalDept", drDetail("OtherBalDept").ToString())
                    .SetParameter("VatDate", Convert.ToDateTime(drDetail("VatDate")))
                    .SetParameter("VatTrxDate", Convert.ToDateTime(drDetail("VatTrxDate")))
                    .SetParameter("IsEnableVat", drDetail("IsEnableVat").ToString())
                    .SetParameter("IsVatInclude", drDetail("IsVatInclude").ToString())
                    .SetParameter("VatType", drDetail("VatType").ToString())
                    .SetParameter("VatRate", drDetail("VatRate").ToString())
                    .SetParameter("ApprovalCode", drDetail("ApprovalCode").ToString())
                    .SetParameter("CardType", drDetail("CardType").ToString())
                    .SetParameter("SupervisorLogin", drDetail("SupervisorLogin").ToString())
                    .SetParameter("DocumentTime", Convert.ToDateTime(drDetail("DocumentTime")))
                    .SetParameter("CardNo", drDetail("CardNo").ToString())
                    .SetParameter("OtherBalance", Convert.ToDecimal(drDetail("OtherBalance")))
                    .SetParameter("Point4", Convert.ToDecimal(drDetail("Point4")))
                    .SetParameter("VoidLogin", drDetail("VoidLogin").ToString())
                    .SetParameter("DiscountLogin", drDetail("DiscountLogin").ToString())
                    .SetParameter("HandPhone", drDetail("HandPhone").ToString())
                    .SetParameter("VoucherAccount", drDetail("VoucherAccount").ToString())
                    .SetParameter("VoucherDepartment", drDetail("VoucherDepartment").ToString())
                    .SetParameter("Voucher", Convert.ToDecimal(drDetail("Voucher")))
                    .SetParameter("VoucherRemark", drDetail("VoucherRemark").ToString())
                    .SetParameter("CouponAccount", drDetail("CouponAccount").ToString())
                    .SetParameter("CouponDepartment", drDetail("CouponDepartment").ToString())
                    .SetParameter("Coupon", Convert.ToDecimal(drDetail("Coupon")))
                    .SetParameter("CouponRemark", drDetail("CouponRemark").ToString())
                    .SetParameter("IsMemDay", drDetail("IsMemDay").ToString())
                    .SetParameter("IsMemBonus", drDetail("IsMemBonus").ToString())
                    .SetParameter("sAllowGST", drDetail("sAllowGST").ToString())
                    .SetParameter("fGSTAmt", Convert.ToDecimal(drDetail("fGSTAmt")))
                    .SetParameter("fGSTRate", Convert.ToDecimal(drDetail("fGSTRate")))
                    .SetParameter("GSTAcc", drDetail("GSTAcc").ToString())
                    .SetParameter("GSTDept", drDetail("GSTDept").ToString())
                    .SetParameter("DeleteLogin", drDetail("DeleteLogin").ToString())
                    .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drDetail("fLocalGSTAmt")))
                    .SetParameter("IsOnlineVOC", drDetail("IsOnlineVOC").ToString())
                    .SetParameter("IsRoundCents", drDetail("IsRoundCents").ToString())
                    .SetParameter("RoundAmt", Convert.ToDecimal(drDetail("RoundAmt")))
                    .SetParameter("RoundDept", drDetail("RoundDept").ToString())
                    .SetParameter("RoundAcc", drDetail("RoundAcc").ToString())
                    .SetParameter("RefundReceiptNo", drDetail("RefundReceiptNo").ToString())
                    .SetParameter("IsGstReg", drDetail("IsGstReg").ToString())
                    .SetParameter("IsGstPrice", drDetail("IsGstPrice").ToString())
                    .SetParameter("CentsAdj", Convert.ToDecimal(drDetail("CentsAdj")))
                    .SetParameter("LocalCentsAdj", Convert.ToDecimal(drDetail("LocalCentsAdj")))
                    .SetParameter("fGstAdj", Convert.ToDecimal(drDetail("fGstAdj")))
                    .SetParameter("fLocalGstAdj", Convert.ToDecimal(drDetail("fLocalGstAdj")))
                    .SetParameter("IsIntegrate", drDetail("IsIntegrate").ToString())
                    .SetParameter("DepositNo", drDetail("DepositNo").ToString())
                    .SetParameter("IsCheque", drDetail("IsCheque").ToString())
                    .SetParameter("DocumentStatus", drDetail("DocumentStatus").ToString())
                    .SetParameter("RefNo", drDetail("RefNo").ToString())
                    .SetParameter("DepositCollectionDate", Convert.ToDateTime(drDetail("DepositCollectionDate")))
                    .SetParameter("IsDepositVoid", drDetail("IsDepositVoid").ToString())
                    .SetParameter("DepositRemark", drDetail("DepositRemark").ToString())
                    .SetParameter("IsDepositRefund", drDetail("IsDepositRefund").ToString())
                    ' GenerateScript turns the command and its parameters into statement text,
                    ' which is added to the batch instead of being run now.
                    sb.AppendLine(.GenerateScript(.SQL))
                End With

                ' Item rows are fetched per header row, so a document with two header rows runs
                ' this select twice.
                Dim smartCmdIDetailsDef As SmartCommand = New SmartCommand("Exec pfSyncSQLPostDepositAcCsdDepositAsDetailSelect @DocumentNo#s")
                smartCmdIDetailsDef.SetParameter("DocumentNo", drDetail("DocumentNo").ToString)
                Dim dtIDetailsDef As DataTable = smartCmdIDetailsDef.ExecuteDataTable(eRscMaster)

                For Each drIDetails As DataRow In dtIDetailsDef.Rows

                    ' One item insert is built for each item row; the RecNo step is the only one
                    ' that chooses between two columns.
                    Dim smartCmdIDetails As SmartCommand = New SmartCommand("Exec pfICenterSyncAcCSDDepositiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @StockID#s, @Qty#n, @Cost#n, @Price#n, @Discount#n, @Notes#s, @Account#s, @Department#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Discount1#n, @Discount2#n, @CalTax#n, @Mechanic1#s, @Commission1#n, @Mechanic2#s, @Commission2#n, @UOM#s, @BaseUom#s, @Operator#s, @Conversion_Rate#n, @UomQty#n, @MatchType#s, @MatchDocument#s, @Item#n, @JobNo#s, @FOC#s, @StkPoint1#n, @StkPoint2#n, @StkPoint3#n, @StkPointMethod#s, @IsWeight#s, @MixID#s, @BatchNo#s, @ExpiryDate#d, @IsPwp#s, @IsFreeOne#s, @MinPriceLogin#s, @PriceCommissionRate#n, @TradeIn#s, @RefNo#s, @Brand#s, @ItemCardComm#n, @OriginalCost#n, @ISBN#s, @StkCurrency#s, @StkRate#n, @ForeignPrice#n, @GWeight#n, @ItemAmount#n, @ItemTotal#n, @NegativeQtyLogin#s, @RHeight#n, @RWidth#n, @RPrice#n, @RSquare#s, @StkPoint4#n, @StkPoints#n, @StkPointAmt#n, @IsWeightItem#s, @IsVoid#s, @Package#s, @PackageItemNo#n, @DiscountLogin#s, @RecNo#n, @FirstCost#n, @RowNo#n, @MinimumPrice#n, @PromoType#s, @SmCode#s, @IsMemDisc#s, @BonusRate#n, @fGSTAmt#n, @sIsGSTCom#s, @ChgPriceLogin#s, @MaxDiscPercD#n, @SuperDiscount#n, @SuperDiscountPerc#n, @fLocalGSTAmt#n, @MaxDiscD#n, @GSTAccD#s, @GSTRateD#n, @GSTDeptD#s, @PriceWGST#n, @PriceWOGST#n, @DiscWGST#n, @DiscWOGST#n, @ItemTotalWGST#n, @IsZeroPriceTradeIn#s, @IsSerialNoFrTradeIn#s, @sIsGSTItem#s")
                    With smartCmdIDetails
                        ' DocumentNo comes from the header row, not the item row, so each item is
                        ' filed under the header it was fetched for.
                        .SetParameter("DocumentNo", drDetail("DocumentNo").ToString)
                        ' ItemNo also serves as the fallback for RecNo further down.
                        .SetParameter("ItemNo", Convert.ToDecimal(drIDetails("ItemNo")))
                        .SetParameter("StockID", drIDetails("StockID").ToString)
                        .SetParameter("Qty", Convert.ToDecimal(drIDetails("Qty")))
                        .SetParameter("Cost", Convert.ToDecimal(drIDetails("Cost")))
                        .SetParameter("Price", Convert.ToDecimal(drIDetails("Price")))
                        .SetParameter("Discount", Convert.ToDecimal(drIDetails("Discount")))
                        .SetParameter("Notes", drIDetails("Notes").ToString)
                        .SetParameter("Account", drIDetails("Account").ToString)
                        .SetParameter("Department", drIDetails("Department").ToString)
                        .SetParameter("CreateBy", drIDetails("CreateBy").ToString)
                        .SetParameter("CreateDate", Convert.ToDateTime(drIDetails("CreateDate")))
                        .SetParameter("EditBy", drIDetails("EditBy").ToString)
                        .SetParameter("EditDate", Convert.ToDateTime(drIDetails("EditDate")))
                        .SetParameter("Discount1", Convert.ToDecimal(drIDetails("Discount1")))
                        .SetParameter("Discount2", Convert.ToDecimal(drIDetails("Discount2")))
                        .SetParameter("CalTax", Convert.ToDecimal(drIDetails("CalTax")))
                        .SetParameter("Mechanic1", drIDetails("Mechanic1").ToString)
                        .SetParameter("Commission1", Convert.ToDecimal(drIDetails("Commission1")))
                        .SetParameter("Mechanic2", drIDetails("Mechanic2").ToString)
                        .SetParameter("Commission2", Convert.ToDecimal(drIDetails("Commission2")))
                        .SetParameter("UOM", drIDetails("UOM").ToString)
                        .SetParameter("BaseUom", drIDetails("BaseUom").ToString)
                        .SetParameter("Operator", drIDetails("Operator").ToString)
                        .SetParameter("Conversion_Rate", Convert.ToDecimal(drIDetails("Conversion_Rate")))
                        .SetParameter("UomQty", Convert.ToDecimal(drIDetails("UomQty")))
                        .SetParameter("MatchType", drIDetails("MatchType").ToString)
                        .SetParameter("MatchDocument", drIDetails("MatchDocument").ToString)
                        .SetParameter("Item", Convert.ToDecimal(drIDetails("Item")))
                        .SetParameter("JobNo", drIDetails("JobNo").ToString)
                        .SetParameter("FOC", drIDetails("FOC").ToString)
                        .SetParameter("StkPoint1", Convert.ToDecimal(drIDetails("StkPoint1")))
                        .SetParameter("StkPoint2", Convert.ToDecimal(drIDetails("StkPoint2")))
                        .SetParameter("StkPoint3", Convert.ToDecimal(drIDetails("StkPoint3")))
                        .SetParameter("StkPointMethod", drIDetails("StkPointMethod").ToString)
                        .SetParameter("IsWeight", drIDetails("IsWeight").ToString)
                        .SetParameter("MixID", drIDetails("MixID").ToString)
                        .SetParameter("BatchNo", drIDetails("BatchNo").ToString)
                        ' An item whose ExpiryDate column is null throws here, as for any DBNull
                        ' date.
                        .SetParameter("ExpiryDate", Convert.ToDateTime(drIDetails("ExpiryDate")))
                        .SetParameter("IsPwp", drIDetails("IsPwp").ToString)
                        .SetParameter("IsFreeOne", drIDetails("IsFreeOne").ToString)
                        .SetParameter("MinPriceLogin", drIDetails("MinPriceLogin").ToString)
                        .SetParameter("PriceCommissionRate", Convert.ToDecimal(drIDetails("PriceCommissionRate")))
                        .SetParameter("TradeIn", drIDetails("TradeIn").ToString)
                        .SetParameter("RefNo", drIDetails("RefNo").ToString)
                        .SetParameter("Brand", drIDetails("Brand").ToString)
                        .SetParameter("ItemCardComm", Convert.ToDecimal(drIDetails("ItemCardComm")))
                        .SetParameter("OriginalCost", Convert.ToDecimal(drIDetails("OriginalCost")))
                        .SetParameter("ISBN", drIDetails("ISBN").ToString)
                        .SetParameter("StkCurrency", drIDetails("StkCurrency").ToString)
                        .SetParameter("StkRate", Convert.ToDecimal(drIDetails("StkRate")))
                        .SetParameter("ForeignPrice", Convert.ToDecimal(drIDetails("ForeignPrice")))
                        .SetParameter("GWeight", Convert.ToDecimal(drIDetails("GWeight")))
                        .SetParameter("ItemAmount", Convert.ToDecimal(drIDetails("ItemAmount")))
                        .SetParameter("ItemTotal", Convert.ToDecimal(drIDetails("ItemTotal")))
                        .SetParameter("NegativeQtyLogin", drIDetails("NegativeQtyLogin").ToString)
                        .SetParameter("RHeight", Convert.ToDecimal(drIDetails("RHeight")))
                        .SetParameter("RWidth", Convert.ToDecimal(drIDetails("RWidth")))
                        .SetParameter("RPrice", Convert.ToDecimal(drIDetails("RPrice")))
                        .SetParameter("RSquare", drIDetails("RSquare").ToString)
                        .SetParameter("StkPoint4", Convert.ToDecimal(drIDetails("StkPoint4")))
                        .SetParameter("StkPoints", Convert.ToDecimal(drIDetails("StkPoints")))
                        .SetParameter("StkPointAmt", Convert.ToDecimal(drIDetails("StkPointAmt")))
                        .SetParameter("IsWeightItem", drIDetails("IsWeightItem").ToString)
                        .SetParameter("IsVoid", drIDetails("IsVoid").ToString)
                        .SetParameter("Package", drIDetails("Package").ToString)
                        .SetParameter("PackageItemNo", Convert.ToDecimal(drIDetails("PackageItemNo")))
                        .SetParameter("DiscountLogin", drIDetails("DiscountLogin").ToString)
                        'Empty RecNo falls back to ItemNo
                        If drIDetails("RecNo").ToString = String.Empty Then
                            ' Example: ItemNo 3 with a null or empty RecNo sends "3" as RecNo; a
                            ' null RecNo reads as empty because DBNull.ToString returns an empty
                            ' string.
                            .SetParameter("RecNo", drIDetails("ItemNo").ToString)
                        Else
                            .SetParameter("RecNo", drIDetails("RecNo").ToString)
                        End If
                        .SetParameter("FirstCost", Convert.ToDecimal(drIDetails("FirstCost")))
                        .SetParameter("RowNo", Convert.ToDecimal(drIDetails("RowNo")))
                        .SetParameter("MinimumPrice", Convert.ToDecimal(drIDetails("MinimumPrice")))
                        .SetParameter("PromoType", drIDetails("PromoType").ToString)
                        .SetParameter("SmCode", drIDetails("SmCode").ToString)
                        .SetParameter("IsMemDisc", drIDetails("IsMemDisc").ToString)
                        .SetParameter("BonusRate", Convert.ToDecimal(drIDetails("BonusRate")))
                        .SetParameter("fGSTAmt", Convert.ToDecimal(drIDetails("fGSTAmt")))
                        .SetParameter("sIsGSTCom", drIDetails("sIsGSTCom").ToString)
                        .SetParameter("ChgPriceLogin", drIDetails("ChgPriceLogin").ToString)
                        .SetParameter("MaxDiscPercD", Convert.ToDecimal(drIDetails("MaxDiscPercD")))
                        .SetParameter("SuperDiscount", Convert.ToDecimal(drIDetails("SuperDiscount")))
                        .SetParameter("SuperDiscountPerc", Convert.ToDecimal(drIDetails("SuperDiscountPerc")))
                        .SetParameter("fLocalGSTAmt", Convert.ToDecimal(drIDetails("fLocalGSTAmt")))
                        .SetParameter("MaxDiscD", Convert.ToDecimal(drIDetails("MaxDiscD")))
                        .SetParameter("GSTAccD", drIDetails("GSTAccD").ToString)
                        .SetParameter("GSTRateD", Convert.ToDecimal(drIDetails("GSTRateD")))
                        .SetParameter("GSTDeptD", drIDetails("GSTDeptD").ToString)
                        .SetParameter("PriceWGST", Convert.ToDecimal(drIDetails("PriceWGST")))
                        .SetParameter("PriceWOGST", Convert.ToDecimal(drIDetails("PriceWOGST")))
                        .SetParameter("DiscWGST", Convert.ToDecimal(drIDetails("DiscWGST")))
                        .SetParameter("DiscWOGST", Convert.ToDecimal(drIDetails("DiscWOGST")))
                        .SetParameter("ItemTotalWGST", Convert.ToDecimal(drIDetails("ItemTotalWGST")))
                        .SetParameter("IsZeroPriceTradeIn", drIDetails("IsZeroPriceTradeIn").ToString)
                        .SetParameter("IsSerialNoFrTradeIn", drIDetails("IsSerialNoFrTradeIn").ToString)
                        .SetParameter("sIsGSTItem", drIDetails("sIsGSTItem").ToString)
                        ' Appended right after this header's insert, so within the script items
                        ' follow their own header.
                        sb.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                ' Payments are fetched by the header's DocumentNo and appended after all of that
                ' header's items.
                Dim smartCmdDetailPayment As SmartCommand = New SmartCommand("Exec pfSyncSQLPostDepositAcCsmPaymentDepositAsDetailSelect @DocumentNo#s")
                smartCmdDetailPayment.SetParameter("DocumentNo", drDetail("DocumentNo").ToString)
                Dim dtTblPayment As DataTable = smartCmdDetailPayment.ExecuteDataTable(eRscMaster)

                For Each drDetailPayment As DataRow In dtTblPayment.Rows
                    ' Takes fifteen parameters, each set below from the payment row.
                    Dim smartCmdDetailPayments As SmartCommand = New SmartCommand("Exec pfICenterSyncAcCSMPaymentDepositiCenterUploadInsert @DocumentNo#s, @ItemNo#n, @AcPaymentCode#s, @Amount#n, @CardNo#s, @ApprovalCode#s, @BankCharges#n, @BankName#s, @CardName#s, @PaymentType#s, @GLCode#s, @DepositNo#s, @DepositDate#d, @DepositTime#t, @CreateBy#s ")
                    With smartCmdDetailPayments
                        ' Unlike the item inserts, the payment row's own DocumentNo and ItemNo
                        ' columns are used, and ItemNo is passed as text.
                        .SetParameter("DocumentNo", drDetailPayment("DocumentNo").ToString)
                        .SetParameter("ItemNo", drDetailPayment("ItemNo").ToString)
                        .SetParameter("AcPaymentCode", drDetailPayment("AcPaymentCode").ToString)
                        ' The value is first turned into text and then parsed with the current
                        ' culture. A null becomes an empty string, which makes Convert.ToDecimal
                        ' throw FormatException.
                        .SetParameter("Amount", Convert.ToDecimal(drDetailPayment("Amount").ToString))
                        .SetParameter("CardNo", drDetailPayment("CardNo").ToString)
                        .SetParameter("ApprovalCode", drDetailPayment("ApprovalCode").ToString)
                        .SetParameter("BankCharges", Convert.ToDecimal(drDetailPayment("BankCharges").ToString))
                        .SetParameter("BankName", drDetailPayment("BankName").ToString)
                        .SetParameter("CardName", drDetailPayment("CardName").ToString)
                        .SetParameter("PaymentType", drDetailPayment("PaymentType").ToString)
                        .SetParameter("GLCode", drDetailPayment("GLCode").ToString)
                        .SetParameter("DepositNo", drDetailPayment("DepositNo").ToString)
                        ' Date and time columns are converted directly, so a null here throws
                        ' InvalidCastException, as in the header insert.
                        .SetParameter("DepositDate", Convert.ToDateTime(drDetailPayment("DepositDate")))
                        .SetParameter("DepositTime", Convert.ToDateTime(drDetailPayment("DepositTime")))
                        .SetParameter("CreateBy", drDetailPayment("CreateBy").ToString)
                        ' Payment statements close this header row's part of the batch.
                        sb.AppendLine(.GenerateScript(.SQL))
                    End With
                Next

                'Posting ID
                Dim smartCmdConfirmPostID As SmartCommand = _
                    New SmartCommand("Exec pfSyncSQLPostDepositAcCsmDepositConfirm @DocumentNo#s, @RefNo#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Stamp#n")

                ' The confirm call uses DocumentNo for both DocumentNo and RefNo. It records the
                ' fixed user "i-Center" as creator and editor, with the local clock as both dates.
                With smartCmdConfirmPostID
                    .SetParameter("DocumentNo", drDetail("DocumentNo").ToString)
                    .SetParameter("RefNo", drDetail("DocumentNo").ToString)
                    .SetParameter("CreateBy", "i-Center")
                    ' Now is read while the script is built, not when it later runs on the server.
                    .SetParameter("CreateDate", Now)
                    .SetParameter("EditBy", "i-Center")
                    .SetParameter("EditDate", Now)
                    ' Stamp is always 0 in the script, whatever the header row holds.
                    .SetParameter("Stamp", 0)

                    'Chaing String Build
                    SBPostId.AppendLine((.GenerateScript(.SQL)))
                End With
            Next

            ' Same test as ischecking, so COMMIT appears exactly when BEGIN TRAN was written.
            If dtTable.Rows.Count > 0 Then
                sb.AppendLine("COMMIT")
            End If

            'Insert record to SmartSQL
            IsUploadFail = False
            ' A document with no header rows gives an empty script, which is still passed on; the
            ' result of that call alone decides whether the equally empty confirm step runs.
            Try
                ' The SqlCommand only carries the text and timeout; SmartSQLClient.Instance
                ' performs the call and returns a list of errors for AppendErrors.
                Using cmdM As New SqlCommand
                    With cmdM
                        ' CommandText is the whole batch: the SET options, BEGIN TRAN, every
                        ' insert for this document, then COMMIT.
                        .CommandType = CommandType.Text
                        .CommandText = sb.ToString
                        ' About 16.7 hours in seconds, as for the final procedure.
                        .CommandTimeout = 60000
                        ' An exception or an error in the returned list sets IsUploadFail.
                        ' Returned errors are added to whatever eRscMaster held before.
                        If Me.AppendErrors(eRscMaster, SmartSQLClient.Instance.ExecuteNonQuery(cmdM)) Then
                            IsUploadFail = True
                        End If
                    End With
                End Using
            Catch ex As Exception
                ' Any exception that reaches here counts as a failed upload and skips confirmation
                ' for this document only; the loop goes on with the next one.
                IsUploadFail = True
                ' The message has a fixed first line followed by ex.ToString, which includes the
                ' stack trace.
                eRscMaster.Add("Unable to insert record to SmartSQL." & vbCrLf & ex.ToString)
            End Try

            'Confirm posted documents
            If IsUploadFail = False Then
                Try
                    ' Runs every confirm call collected for this document's header rows as one
                    ' command, after and outside the upload transaction. A failure here is only
                    ' recorded, and the rows already committed by the upload stay on the server.
                    Dim smartCmdConfirmPostID As SmartCommand = New SmartCommand(SBPostId.ToString)
                    ' Whatever this call adds to eRscMaster is not inspected here and does not
                    ' affect later documents.
                    smartCmdConfirmPostID.ExecuteNonQueryCommand(eRscMaster)
                Catch ex As Exception
                    ' Only exceptions land here; the upload is already committed at this point.
                    eRscMaster.Add("Unable to insert record to AcCsmConfirm." & vbCrLf & ex.ToString)
                End Try
            End If

        Next
    End Sub

    ''' <summary>
    ''' Adds the entries of eRscNew to eRscMaster and returns True if eRscNew held any entry.
    ''' </summary>
    Private Function AppendErrors(ByRef eRscMaster As SmartAccErrMsgList, ByVal eRscNew As SmartAccErrMsgList) As Boolean
        ' Starts False and turns True on the first entry found, so the result depends only on
        ' whether eRscNew holds entries, not on eRscMaster.
        Dim hasErrors As Boolean = False
        ' A Nothing list counts as no errors and leaves eRscMaster as it was.
        If eRscNew Is Nothing Then Return False
        ' Each entry is copied as its ToString text. Example: master holds 1 message and eRscNew
        ' holds 2, so master ends with 3 and the function returns True.
        For Each errMsg As Object In eRscNew
            hasErrors = True
            ' When the caller has no list yet, the loop stops after noting that an error exists,
            ' and the list itself is handed over below.
            If eRscMaster Is Nothing Then Exit For
            eRscMaster.Add(errMsg.ToString)
        Next
        ' Because eRscMaster is ByRef, the caller's variable now refers to eRscNew itself. This
        ' also happens when eRscNew is empty, which gives the caller an empty list instead of
        ' Nothing.
        If eRscMaster Is Nothing Then eRscMaster = eRscNew
        Return hasErrors
    End Function
#End Region

End Class
