' Declares the remote service contracts that clients of this library call through RemObjects SDK
' and Data Abstract. The first is a data service that adds custom SQL, compressed export, file
' transfer and licence or subscription queries to the standard Data Abstract service. The second
' is a multi-database login service that adds a connection-string lookup. Each contract comes as a
' synchronous interface and an _Async twin whose Begin/End pairs mirror it method for method, with
' the same arguments and result types. No state lives here, so a change to one signature has to be
' made in both the synchronous and asynchronous interface to keep them in step.
Imports RemObjects.DataAbstract.Server
Imports RemObjects.SDK
Imports RemObjects.SDK.Types

Namespace SmartIMSLibrary

#Region "ISmartIMSService.pas"


	''' <summary>
	''' Inheriting IDataAbstractService means any implementer must also provide the standard Data
	''' Abstract operations, so a client holding this interface reaches both those and the custom
	''' members below through one proxy.
	''' </summary>
	Public Interface ISmartIMSService
		Inherits IDataAbstractService
		''' <summary>
		''' Runs caller-supplied SQL text and returns the result as an opaque Binary payload rather
		''' than a typed table, so the caller has to decode it; aIncludeSchema and aMaxRecords
		''' travel with the text to the implementation.
		''' </summary>
		Function CustomSQLGetData(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer) As Binary
		''' <summary>
		''' CompressDataToFile and CompressDataToRecord take SQL text plus their own connection
		''' string instead of relying on the session's connection. They differ in the target:
		''' aFileName alone, or aFileName together with aFileSource. Success comes back only as a
		''' Boolean.
		''' </summary>
		Function CompressDataToFile(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String) As Boolean
		Function CompressDataToRecord(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String) As Boolean
		''' <summary>
		''' Executes command text and returns only an Integer, with no rows, unlike
		''' CustomSQLGetData.
		''' </summary>
		Function CustomSQLExecuteCommand(ByVal aSQLText As String) As Integer
		''' <summary>
		''' GetFileList, DownloadFilePart, DownloadFile and RemoveFile form the file-transfer
		''' surface; the last three address a file only by its FileName string, with no handle kept
		''' between calls.
		''' </summary>
		Function GetFileList() As TFileInfo()
		''' <summary>
		''' Position within the file travels only as PartNo together with PartSize, so a client
		''' reading a file piecewise passes both on every call; DownloadFile below returns the whole
		''' content in one Binary instead.
		''' </summary>
		Function DownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer) As Binary
		Function DownloadFile(ByVal FileName As String) As Binary
		''' <summary>
		''' Declared as a Sub, so the client gets no return value telling whether anything was
		''' removed; only a raised fault would report a problem.
		''' </summary>
		Sub RemoveFile(ByVal FileName As String)
		Function GetSystemVersion() As String
		''' <summary>
		''' Each CheckProduct member exposes one licence value as its own remote request, and none
		''' returns them together, so reading the full licence state takes one call per value.
		''' </summary>
		Function CheckProductIsActivate() As Boolean
		Function CheckProductRegisteredToCompanyName() As String
		Function CheckProductRegisteredToCompanyROC() As String
		Function CheckProductSerialKey() As String
		Function CheckProductActivationDate() As DateTime
		Function CheckProductExpiryDate() As DateTime
		Function CheckProductIsExpired() As Boolean
		Function CheckProductLicenseType() As String
		Function CheckProductLicenseUserCount() As Integer
		Function CheckProductAllow_Business_Intelligence() As Boolean
		Function CheckProductAllow_Promotion() As Boolean
		Function CheckProductIsBlock() As Boolean
		Function CheckProductBlockFromDate() As DateTime
		Function CheckProductBlockMessage() As String
		''' <summary>
		''' The CheckCover members describe a subscription with its own serial key, activation date
		''' and expiry date, kept apart from the CheckProduct values above.
		''' </summary>
		Function CheckCoverIsSubscribe() As Boolean
		Function CheckCoverSerialKey() As String
		Function CheckCoverActivateDate() As DateTime
		Function CheckCoverExpiryDate() As DateTime
		Function CheckCoverDaysToExpire() As Integer
		Function CheckCoverYearVersion() As Integer
		''' <summary>
		''' These contact members take no arguments and each return a single String.
		''' </summary>
		Function CheckServiceProviderName() As String
		Function CheckServiceProviderContactPerson() As String
		Function CheckServiceProviderTelephone() As String
		Function CheckServiceProviderFax() As String
		Function CheckServiceProviderEmail() As String
		Function CheckServiceProviderWebSite() As String
		Function CheckSmartAccWebSite() As String
		''' <summary>
		''' CheckCoverDateIsValid and the CheckLicense members are separate calls from the families
		''' above; CheckLicense returns an Integer rather than a Boolean, so callers compare it
		''' against the code values the server defines instead of testing for True.
		''' </summary>
		Function CheckCoverDateIsValid() As Boolean
		Function CheckLicense() As Integer
		Function CheckLicenseUserCount() As Integer
		Function CheckLicenseExpiryDate() As DateTime

	End Interface

	''' <summary>
	''' Asynchronous counterpart in the .NET Begin/End pattern. Each Begin method takes the same
	''' inputs as its synchronous twin plus a completion callback and a user object, and returns an
	''' IAsyncResult at once. The matching End method accepts that IAsyncResult and yields the
	''' synchronous result type. Inheriting IDataAbstractService_Async brings in the standard Data
	''' Abstract calls in the same style.
	''' </summary>
	Public Interface ISmartIMSService_Async
		Inherits IDataAbstractService_Async
		''' <summary>
		''' __UserData comes back as the IAsyncResult's AsyncState, so a callback can tell which
		''' request finished. End must be given the object that Begin returned, and it blocks if the
		''' call has not yet completed.
		''' </summary>
		Function BeginCustomSQLGetData(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer, _
		 ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCustomSQLGetData(ByVal __AsyncResult As IAsyncResult) As Binary
		Function BeginCompressDataToFile(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String, _
		 ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCompressDataToFile(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCompressDataToRecord(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String, _
		 ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCompressDataToRecord(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCustomSQLExecuteCommand(ByVal aSQLText As String, ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		Function EndCustomSQLExecuteCommand(ByVal __AsyncResult As IAsyncResult) As Integer
		Function BeginGetFileList(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndGetFileList(ByVal __AsyncResult As IAsyncResult) As TFileInfo()
		Function BeginDownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer, _
		 ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndDownloadFilePart(ByVal __AsyncResult As IAsyncResult) As Binary
		Function BeginDownloadFile(ByVal FileName As String, ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		Function EndDownloadFile(ByVal __AsyncResult As IAsyncResult) As Binary
		Function BeginRemoveFile(ByVal FileName As String, ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		''' <summary>
		''' EndRemoveFile returns nothing but still has to be called to complete the request, and
		''' that is where a failure from the remote call surfaces.
		''' </summary>
		Sub EndRemoveFile(ByVal __AsyncResult As IAsyncResult)
		Function BeginGetSystemVersion(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndGetSystemVersion(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckProductIsActivate(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductIsActivate(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCheckProductRegisteredToCompanyName(ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductRegisteredToCompanyName(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckProductRegisteredToCompanyROC(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductRegisteredToCompanyROC(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckProductSerialKey(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductSerialKey(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckProductActivationDate(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductActivationDate(ByVal __AsyncResult As IAsyncResult) As DateTime
		Function BeginCheckProductExpiryDate(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductExpiryDate(ByVal __AsyncResult As IAsyncResult) As DateTime
		Function BeginCheckProductIsExpired(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductIsExpired(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCheckProductLicenseType(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductLicenseType(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckProductLicenseUserCount(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductLicenseUserCount(ByVal __AsyncResult As IAsyncResult) As Integer
		Function BeginCheckProductAllow_Business_Intelligence(ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductAllow_Business_Intelligence(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCheckProductAllow_Promotion(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductAllow_Promotion(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCheckProductIsBlock(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductIsBlock(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCheckProductBlockFromDate(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductBlockFromDate(ByVal __AsyncResult As IAsyncResult) As DateTime
		Function BeginCheckProductBlockMessage(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckProductBlockMessage(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckCoverIsSubscribe(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckCoverIsSubscribe(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCheckCoverSerialKey(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckCoverSerialKey(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckCoverActivateDate(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckCoverActivateDate(ByVal __AsyncResult As IAsyncResult) As DateTime
		Function BeginCheckCoverExpiryDate(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckCoverExpiryDate(ByVal __AsyncResult As IAsyncResult) As DateTime
		Function BeginCheckCoverDaysToExpire(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckCoverDaysToExpire(ByVal __AsyncResult As IAsyncResult) As Integer
		Function BeginCheckCoverYearVersion(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckCoverYearVersion(ByVal __AsyncResult As IAsyncResult) As Integer
		Function BeginCheckServiceProviderName(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckServiceProviderName(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckServiceProviderContactPerson(ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		Function EndCheckServiceProviderContactPerson(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckServiceProviderTelephone(ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		Function EndCheckServiceProviderTelephone(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckServiceProviderFax(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckServiceProviderFax(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckServiceProviderEmail(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckServiceProviderEmail(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckServiceProviderWebSite(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckServiceProviderWebSite(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckSmartAccWebSite(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckSmartAccWebSite(ByVal __AsyncResult As IAsyncResult) As String
		Function BeginCheckCoverDateIsValid(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckCoverDateIsValid(ByVal __AsyncResult As IAsyncResult) As Boolean
		Function BeginCheckLicense(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckLicense(ByVal __AsyncResult As IAsyncResult) As Integer
		Function BeginCheckLicenseUserCount(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckLicenseUserCount(ByVal __AsyncResult As IAsyncResult) As Integer
		Function BeginCheckLicenseExpiryDate(ByVal __Callback As AsyncCallback, ByVal __UserData As Object) As IAsyncResult
		Function EndCheckLicenseExpiryDate(ByVal __AsyncResult As IAsyncResult) As DateTime
	End Interface

#End Region

#Region "ISmartMultiDBLoginService.pas"


	''' <summary>
	''' Extends the Data Abstract multi-database login service with one extra call that maps a
	''' connection name to its connection string.
	''' </summary>
	Public Interface ISmartMultiDBLoginService
		Inherits RemObjects.DataAbstract.Server.IMultiDbLoginServiceV5
		Function GetConnectionString(ByVal aConnectionName As String) As String
	End Interface

	''' <summary>
	''' Begin/End pair for GetConnectionString, following the same pattern as
	''' ISmartIMSService_Async.
	''' </summary>
	Public Interface ISmartMultiDBLoginService_Async
		Inherits RemObjects.DataAbstract.Server.IMultiDbLoginServiceV5_Async
		Function BeginGetConnectionString(ByVal aConnectionName As String, ByVal __Callback As AsyncCallback, _
		 ByVal __UserData As Object) As IAsyncResult
		Function EndGetConnectionString(ByVal __AsyncResult As IAsyncResult) As String
	End Interface

#End Region

End Namespace
