/*
 * Declares the integer constants used for link, object-type, print and fax, queue,
 * property-descriptor, published-element, relationship, stored-search and viewer-display options.
 * An enum is stored as its int value, so renumbering a member changes what callers send and read,
 * while reordering lines changes nothing. Several enums carry a fixed GuidAttribute, which gives
 * each a stable id when exported to a COM type library. Members marked TypeLibVar FHidden stay
 * fully usable from C# but are flagged hidden in that library. None of the enums has
 * FlagsAttribute, even those whose members are powers of two meant to be combined with |.
 */
using System.Runtime.InteropServices;

namespace IDMObjects
{

/// <summary>
/// Only idmStaticLink and idmDynamicLink are visible in the type library. The four FHidden members
/// 2 to 5 still exist, so a value read back from this enum can be any of the six.
/// </summary>
[System.Runtime.InteropServices.GuidAttribute("19100310-7F38-11D2-AC1C-0060081F3355")]
public enum idmLinkClassEnum
{
	idmStaticLink = 0,
	idmDynamicLink = 1,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmStaticExternalLink = 2,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmDynamicExternalLink = 3,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmUNCLink = 4,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmURLLink = 5,
}


/// <summary>
/// These are distinct ids, not bits: 1 | 2 gives 3, which is idmLinkNew. No member is 0, so the
/// default value of an unset field of this type matches no name.
/// </summary>
[System.Runtime.InteropServices.GuidAttribute("01045D30-79BD-11D2-AC18-0060081F3355")]
public enum idmLinkStateSelector
{
	idmLinkEditable = 1,
	idmLinkModified = 2,
	idmLinkNew = 3,
	idmLinkIsClone = 4,
}


[System.Runtime.InteropServices.GuidAttribute("9AB78320-57C5-11D2-992A-00805FCB0CE6")]
public enum idmLinkStrengthEnum
{
	idmStrongLink = 1,
	idmWeakLink = 2,
}


/// <summary>
/// idmLinkToUnknown is 0, so it is also what an unset field of this type holds.
/// </summary>
[System.Runtime.InteropServices.GuidAttribute("FDFE5820-57C4-11D2-992A-00805FCB0CE6")]
public enum idmLinkToEnum
{
	idmLinkToUnknown = 0,
	idmLinkToPart = 1,
	idmLinkToWhole = 2,
}


[System.Runtime.InteropServices.GuidAttribute("6174B7F0-3233-11D2-990E-00805FCB0CE6")]
public enum idmLinksStateSelector
{
	idmLinksEditable = 1,
}


public enum idmMiscConstants
{
	/// <summary>
	/// Single member with value 1.
	/// </summary>
	idmMiscConstByID = 1,
}


public enum idmMultipleValueOptions
{
	/// <summary>
	/// idmByValue is 0 and so is the default.
	/// </summary>
	idmByValue = 0,
	idmByIndex = 1,
}


public enum idmObjectType
{
	/// <summary>
	/// Values are fixed ids, not positions. The list is out of numeric order:
	/// idmObjTypeStoredSearch = 12 follows 14, and idmObjTypePropDesc = 24 follows 26. It skips 8,
	/// 9, 11, 18, 28, 32 and 33. Casting a skipped int gives a value with no name, for which
	/// Enum.IsDefined returns false and ToString returns the digits.
	/// </summary>
	idmObjTypeAny = 0,
	idmObjTypeDocument = 1,
	idmObjTypeFolder = 2,
	idmObjTypeAnnotation = 3,
	idmObjTypeLibrary = 4,
	idmObjTypeExternalObj = 5,
	idmObjTypeNeighborhood = 6,
	idmObjTypeEntireNetwork = 7,
	idmObjTypeLocalCache = 10,
	idmObjTypeServerCache = 13,
	idmObjTypeObjectSet = 14,
	idmObjTypeStoredSearch = 12,
	idmObjTypeCustomObject = 15,
	idmObjTypeUser = 16,
	idmObjTypeGroup = 17,
	idmObjTypeQueue = 19,
	idmObjTypeQueueQuerySpecification = 20,
	idmObjTypeQueueEntries = 21,
	idmObjTypeQueueEntry = 22,
	idmObjTypeQueueBrowseSet = 23,
	idmObjTypeRemotePrinter = 26,
	idmObjTypePropDesc = 24,
	idmObjTypeClassDesc = 25,
	idmObjTypeQueueWorkspace = 27,
	idmObjTypeLink = 29,
	idmObjTypeRenditionEngine = 30,
	idmObjTypeStyleTemplate = 31,
	idmObjTypeRelationship = 34,
	idmObjTypePrintFaxService = 35,
}


public enum idmOpenAs
{
	idmOpenAsCheckout = 1,
	idmOpenAsCopy = 2,
	idmOpenAsView = 3,
}


public enum idmOpenMode
{
	idmOpenReturnStoredSearch = 1,
	idmOpenExecuteStoredSearch = 2,
}


public enum idmOperation
{
	idmOperationOpen = 1,
	idmOperationCancel = 2,
	idmOperationDrives = 3,
	idmOperationOpenCopy = 4,
	idmOperationOpenCheckout = 5,
	idmOperationOpenView = 6,
	idmOperationSelect = 7,
	idmOperationOpenTrackedFile = 8,
}


public enum idmOptions
{
	/// <summary>
	/// Each member is a distinct power of two, so options combine with |. For example
	/// idmSelectHideDrives | idmSelectHideOpenAs = 2 | 8 = 10, and without FlagsAttribute ToString
	/// on that prints 10 rather than the names. idmSelectHideNothing is itself the 1 bit, not 0, so
	/// ORing it with other options leaves that bit set as well.
	/// </summary>
	idmSelectHideNothing = 1,
	idmSelectHideDrives = 2,
	idmSelectHideAdvanced = 4,
	idmSelectHideOpenAs = 8,
	idmSelectHideOpenAsCheckout = 16,
	idmSelectShowTrackedFiles = 32,
	idmSelectHideOpenAsView = 64,
	idmSelectShowFileNameAndType = 128,
	idmSelectShowLibraryOnly = 256,
	idmSelectShowAnnotations = 512,
	idmSelectHideVersionsTab = 1024,
}


public enum idmOverwriteOption
{
	/// <summary>
	/// idmOverwriteNever is 0, so an unset value means never overwrite.
	/// </summary>
	idmOverwriteNever = 0,
	idmOverwriteAlways = 1,
	idmOverwritePrompt = 2,
}


public enum idmPagingOptions
{
	/// <summary>
	/// The two values have opposite signs, so negating one gives the other. With no 0 member, a
	/// default value matches neither direction.
	/// </summary>
	idmForward = 1,
	idmBackward = -1,
}


public enum idmPasswordOptions
{
	idmPasswordNoUI = 0,
	idmPasswordShowUI = 1,
}


public enum idmPermanent
{
	/// <summary>
	/// idmMakePermanent is 0, so an unset value selects it.
	/// </summary>
	idmMakePermanent = 0,
	idmMakeImpermanent = 1,
}


/// <summary>
/// Powers of two, so several changes fit in one value. For example Add | ModifyName = 1 | 8 = 9,
/// and each change is tested with &amp; rather than ==.
/// </summary>
[System.Runtime.InteropServices.GuidAttribute("8D427040-4FB4-11D1-B601-00805FCBF45B")]
public enum idmPermissionState
{
	idmPermissionsAdd = 1,
	idmPermissionsRemove = 2,
	idmPermissionsModifyAccess = 4,
	idmPermissionsModifyName = 8,
}


public enum idmPrefetchPriority
{
	idmPrefetchPriorityHigh = 0,
	idmPrefetchPriorityLow = 1,
}


public enum idmPrintFaxDirectionType
{
	idmPrintFaxDirectionForward = 0,
	idmPrintFaxDirectionBackward = 1,
}


public enum idmPrintFaxJobStatusType
{
	/// <summary>
	/// These are sequential states, not bits. idmPrintFaxJobStatusAll = 9 comes after the concrete
	/// states 1 to 8, and 0 is Unknown, which is also the default.
	/// </summary>
	idmPrintFaxJobStatusUnknown = 0,
	idmPrintFaxJobStatusQueued = 1,
	idmPrintFaxJobStatusPrinting = 2,
	idmPrintFaxJobStatusComplete = 3,
	idmPrintFaxJobStatusFailed = 4,
	idmPrintFaxJobStatusCanceled = 5,
	idmPrintFaxJobStatusWaiting = 6,
	idmPrintFaxJobStatusFetching = 7,
	idmPrintFaxJobStatusSuspended = 8,
	idmPrintFaxJobStatusAll = 9,
}


public enum idmPrintFaxModeType
{
	/// <summary>
	/// The numbers 0 to 5 line up with idmRemoteFaxQuality, where Coarse, Fine, 300DPI and 400DPI
	/// also sit at 0 to 3. An int cast between the two enums therefore keeps those four settings.
	/// </summary>
	idmPrintFaxModeCoarse = 0,
	idmPrintFaxModeFine = 1,
	idmPrintFaxMode300DPI = 2,
	idmPrintFaxMode400DPI = 3,
	idmPrintFaxModeFNData = 4,
	idmPrintFaxModeOtherData = 5,
}


public enum idmPrintFaxObjectType
{
	/// <summary>
	/// Powers of two, with no member for 3.
	/// </summary>
	idmPrintFaxObjectTypeService = 1,
	idmPrintFaxObjectTypeQueue = 2,
	idmPrintFaxObjectTypeJob = 4,
}


public enum idmPrintFaxOrientationType
{
	/// <summary>
	/// Same numbers and names, 0 to 3, as idmRemotePrintOrientation.
	/// </summary>
	idmPrintFaxOrientationDefault = 0,
	idmPrintFaxOrientationLandscape = 1,
	idmPrintFaxOrientationPortrait = 2,
	idmPrintFaxOrientationNoRotate = 3,
}


public enum idmPrintFaxPaperSizeType
{
	/// <summary>
	/// idmPrintFaxPaperSizeExecutive and idmPrintFaxPaperSizeMaxPaperSize share 24, the top value,
	/// so MaxPaperSize works as an inclusive upper bound in a check like value &lt;=
	/// idmPrintFaxPaperSizeMaxPaperSize. Because the names share a value, ToString on 24 may return
	/// either one, and a switch cannot list both as cases.
	/// </summary>
	idmPrintFaxPaperSizeUnknown = 0,
	idmPrintFaxPaperSizeLetter = 1,
	idmPrintFaxPaperSizeLegal = 2,
	idmPrintFaxPaperSizeB = 3,
	idmPrintFaxPaperSizeC = 4,
	idmPrintFaxPaperSizeD = 5,
	idmPrintFaxPaperSizeE = 6,
	idmPrintFaxPaperSizeA0 = 7,
	idmPrintFaxPaperSizeA1 = 8,
	idmPrintFaxPaperSizeA2 = 9,
	idmPrintFaxPaperSizeA3 = 10,
	idmPrintFaxPaperSizeA4 = 11,
	idmPrintFaxPaperSizeA5 = 12,
	idmPrintFaxPaperSizeB4 = 13,
	idmPrintFaxPaperSizeB5 = 14,
	idmPrintFaxPaperSize18x24 = 15,
	idmPrintFaxPaperSizeTop = 16,
	idmPrintFaxPaperSizeBottom = 17,
	idmPrintFaxPaperSizeThird = 18,
	idmPrintFaxPaperSizeDontCare = 19,
	idmPrintFaxPaperSizeHalfLetter = 20,
	idmPrintFaxPaperSizeBestAvailable = 21,
	idmPrintFaxPaperSize10x14 = 22,
	idmPrintFaxPaperSizeGlobalDefault = 23,
	idmPrintFaxPaperSizeExecutive = 24,
	idmPrintFaxPaperSizeMaxPaperSize = 24,
}


public enum idmPrintFaxQueueStatusType
{
	idmPrintFaxQueueStatusUnknown = 0,
	idmPrintFaxQueueStatusDisabled = 1,
	idmPrintFaxQueueStatusAvailable = 2,
	idmPrintFaxQueueStatusNeedsAttention = 3,
	idmPrintFaxQueueStatusNeedsService = 4,
}


public enum idmPrintFaxQueueType
{
	/// <summary>
	/// idmPrintFaxQueueAll is 0 and also the default, so it can only be tested with ==, never with
	/// &amp;. The number 3 has no name.
	/// </summary>
	idmPrintFaxQueueAll = 0,
	idmPrintFaxQueuePrint = 1,
	idmPrintFaxQueueFax = 2,
	idmPrintFaxQueueUnknown = 4,
}


public enum idmPrintFaxScalingType
{
	/// <summary>
	/// Same numbers and names, 0 to 6, as idmRemotePrintScaling.
	/// </summary>
	idmPrintFaxScalingNormal = 0,
	idmPrintFaxScalingClipboth = 1,
	idmPrintFaxScalingExact = 2,
	idmPrintFaxScalingApprox = 3,
	idmPrintFaxScalingOriginal = 4,
	idmPrintFaxScalingCenter = 5,
	idmPrintFaxScalingEnhancedExact = 6,
}


public enum idmPrinterType
{
	/// <summary>
	/// For 1 to 4, the odd values are the WithUI variants and each even value is the matching
	/// variant without UI.
	/// </summary>
	idmPrintNative = 0,
	idmPrintViewerWithUI = 1,
	idmPrintViewer = 2,
	idmPrintRemoteWithUI = 3,
	idmPrintRemote = 4,
}


public enum idmPropDescState
{
	/// <summary>
	/// These are sequential ids 1 to 37, not bits: 1 | 2 yields 3, which is idmPropMustSetByID.
	/// </summary>
	idmChoice = 1,
	idmChoicePaging = 2,
	idmPropMustSetByID = 3,
	idmPropMustPick = 4,
	idmPropRequired = 5,
	idmPropDisplayable = 6,
	idmPropHasDefault = 7,
	idmPropReadOnly = 8,
	idmPropSearchable = 9,
	idmPropSelectable = 10,
	idmPropCustom = 11,
	idmPropKey = 12,
	idmPropVersion = 13,
	idmPropMultiValue = 14,
	idmPropSupportsFPNumber = 15,
	idmPropBatchTotal = 16,
	idmPropVerifyRequired = 17,
	idmPropUpcased = 18,
	idmPropSearchWithEqualOperator = 19,
	idmPropSearchWithNotEqualOperator = 20,
	idmPropSearchWithGreaterOperator = 21,
	idmPropSearchWithGreaterOrEqualOperator = 22,
	idmPropSearchWithLessOperator = 23,
	idmPropSearchWithLessOrEqualOperator = 24,
	idmPropSearchWithLikeOperator = 25,
	idmPropSearchWithNotLikeOperator = 26,
	idmPropHasCVL = 27,
	idmPropHasEVL = 28,
	idmPropUnique = 29,
	idmPropRendezvous = 30,
	idmPropShouldDisplay = 31,
	idmPropHasAccess = 32,
	idmPropSpecialFormatting = 33,
	idmPropValueHoldsChoiceID = 34,
	idmPropOnlyDate = 35,
	idmPropSortable = 36,
	idmPropHasPlugin = 37,
}


public enum idmPropPlugKeyType
{
	idmPropPlugKeyStart = 0,
	idmPropPlugKeyEnd = 1,
}


public enum idmPubReqIndexOptions
{
	/// <summary>
	/// Listed out of order. idmPubReqIndexNoContent is 0, so it, not Default = 2, is what an unset
	/// field holds.
	/// </summary>
	idmPubReqIndexContent = 1,
	idmPubReqIndexNoContent = 0,
	idmPubReqIndexDefault = 2,
}


public enum idmPubReqSaveOptions
{
	idmPubReqSaveWithoutUI = 0,
	idmPubReqSaveWithUI = 1,
}


[System.Runtime.InteropServices.GuidAttribute("9E72E3C0-74FD-11D2-994B-00805FCB0CE6")]
public enum idmPubReqState
{
	idmPubReqCanReplace = 1,
	idmPubReqCanVersion = 2,
	idmPubReqHasStyleTemplate = 3,
	idmPubReqIsInitializedByPE = 4,
}


/// <summary>
/// Each value is a distinct power of two plus 2, for example 514 = 512 + 2 and 2097154 = 2097152 +
/// 2. The categories therefore differ by one high bit and all share the 2 bit. idmPEErrorNoError is
/// 2097154, not 0, so a default 0 matches no category and a success test compares with that member.
/// </summary>
[System.Runtime.InteropServices.GuidAttribute("13FEA470-66E3-11D3-BE0C-0050047CD1CA")]
public enum idmPublishedElementErrorCategory
{
	idmPEErrorInputFormatNotSupported = 514,
	idmPEErrorInvalidStyleTemplate = 1026,
	idmPEErrorCannotFindSrcID = 2050,
	idmPEErrorSrcContentZeroSize = 4098,
	idmPEErrorCannotAccessSrcContent = 8194,
	idmPEErrorCannotAccessTargLib = 16386,
	idmPEErrorCannotFindTargID = 32770,
	idmPEErrorCannotAddTargRend = 65538,
	idmPEErrorCannotAccessRendServer = 524290,
	idmPEErrorRenderingFailed = 1048578,
	idmPEErrorNoError = 2097154,
}


[System.Runtime.InteropServices.GuidAttribute("646A0B40-7DA7-11D2-9950-00805FCB0CE6")]
public enum idmPublishedElementState
{
	/// <summary>
	/// Numbering starts at 2, and 1 has no name.
	/// </summary>
	idmPECanDelete = 2,
	idmPEPublishedDocExists = 3,
	idmPESourceDocExists = 4,
	idmPECanReplace = 5,
	idmPECanVersion = 6,
	idmPECanSetStatus = 7,
}


[System.Runtime.InteropServices.GuidAttribute("CAF18BF0-7DA5-11D2-9950-00805FCB0CE6")]
public enum idmPublishedElementStatus
{
	idmPEPublished = 1,
	idmPEInQueue = 2,
	idmPEInWork = 3,
	idmPEInError = 4,
}


public enum idmQueueBusyOpt
{
	/// <summary>
	/// idmBusyNotOK is 0, so an unset value selects it.
	/// </summary>
	idmBusyNotOK = 0,
	idmBusyOK = 1,
	idmBusyOnly = 2,
}


public enum idmQueueDeleteOpt
{
	idmDeleteNone = 0,
	idmDeleteCurrent = 1,
	idmDeletePrevious = 2,
}


public enum idmQueueIncompleteOpt
{
	/// <summary>
	/// idmIncompleteNotOK is 0, so an unset value selects it.
	/// </summary>
	idmIncompleteNotOK = 0,
	idmIncompleteOK = 1,
	idmIncompleteOnly = 2,
}


public enum idmQueueScrollOpt
{
	idmScrollUnlimited = 0,
	idmScrollForward = 1,
}


public enum idmQueueState
{
	idmQueueModified = 1,
}


public enum idmQueueTypeID
{
	/// <summary>
	/// The numbers 9 and 11 are skipped.
	/// </summary>
	idmQueueTypeNumber = 1,
	idmQueueTypeString = 2,
	idmQueueTypeTime = 3,
	idmQueueTypeSelection = 4,
	idmQueueTypeDocument = 5,
	idmQueueTypeFolder = 6,
	idmQueueTypeInteger = 7,
	idmQueueTypeDate = 8,
	idmQueueTypeBoolean = 10,
	idmQueueTypeDecimal = 12,
}


public enum idmQueueWorkspaceState
{
	idmQueueWorkspaceModified = 1,
}


public enum idmRelationshipBaseClassTypes
{
	/// <summary>
	/// For 0 to 3, the 2 bit marks the Dynamic variants and the 1 bit marks the DocVer ones; the
	/// hidden member 4 falls outside that pattern.
	/// </summary>
	idmDocumentRelationship = 0,
	idmDocVerRelationship = 1,
	idmDynamicDocumentRelationship = 2,
	idmDynamicDocVerRelationship = 3,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmClassDescriptionRelationship = 4,
}


public enum idmRelationshipOption
{
	idmRelUseHead = 0,
	idmRelUseTail = 1,
	idmRelUseRelID = 2,
}


[System.Runtime.InteropServices.GuidAttribute("1FB0CB50-96FE-11D3-BE18-0050047CD1CA")]
public enum idmRelationshipState
{
	idmRelCanModify = 1,
	idmRelCanDelete = 2,
	idmRelModified = 3,
	idmRelSupportsPreventHeadDelete = 4,
	idmRelSupportsDynamicRef = 5,
}


public enum idmRemoteFaxQuality
{
	/// <summary>
	/// Same numbers as idmPrintFaxModeType, 0 to 5.
	/// </summary>
	idmRFaxCoarse = 0,
	idmRFaxFine = 1,
	idmRFax300DPI = 2,
	idmRFax400DPI = 3,
	idmRFaxUseImage = 4,
	idmRFaxUseOther = 5,
}


public enum idmRemotePrintDialogOption
{
	idmRPrintDialogOptionUseSavedPreferences = 0,
	idmRPrintDialogOptionNotUseSavedPreferences = 1,
}


public enum idmRemotePrintEjectTray
{
	/// <summary>
	/// Bin n has the value n + 5, for example Bin4 = 9 and Bin10 = 15.
	/// </summary>
	idmRPrintEjectTrayDefault = 0,
	idmRPrintEjectTrayUpper = 1,
	idmRPrintEjectTrayUpperOffset = 2,
	idmRPrintEjectTrayLower = 3,
	idmRPrintEjectTrayLowerOffset = 4,
	idmRPrintEjectTraySide = 5,
	idmRPrintEjectTrayBin1 = 6,
	idmRPrintEjectTrayBin2 = 7,
	idmRPrintEjectTrayBin3 = 8,
	idmRPrintEjectTrayBin4 = 9,
	idmRPrintEjectTrayBin5 = 10,
	idmRPrintEjectTrayBin6 = 11,
	idmRPrintEjectTrayBin7 = 12,
	idmRPrintEjectTrayBin8 = 13,
	idmRPrintEjectTrayBin9 = 14,
	idmRPrintEjectTrayBin10 = 15,
}


public enum idmRemotePrintFaxPaperSize
{
	/// <summary>
	/// Listed out of numeric order, but each size has the same number as its same-named member in
	/// idmPrintFaxPaperSizeType, for example Letter 1, A4 11 and Executive 24. PrinterDefault 23
	/// matches idmPrintFaxPaperSizeGlobalDefault. An int cast between the two enums keeps the size,
	/// and no member is 0.
	/// </summary>
	idmRPrintFaxPaperSizePrinterDefault = 23,
	idmRPrintFaxPaperSizeDontCare = 19,
	idmRPrintFaxPaperSizeBest = 21,
	idmRPrintFaxPaperSizeLetter = 1,
	idmRPrintFaxPaperSizeLegal = 2,
	idmRPrintFaxPaperSizeA0 = 7,
	idmRPrintFaxPaperSizeA1 = 8,
	idmRPrintFaxPaperSizeA2 = 9,
	idmRPrintFaxPaperSizeA3 = 10,
	idmRPrintFaxPaperSizeA4 = 11,
	idmRPrintFaxPaperSizeA5 = 12,
	idmRPrintFaxPaperSizeB4 = 13,
	idmRPrintFaxPaperSizeB5 = 14,
	idmRPrintFaxPaperSizeB = 3,
	idmRPrintFaxPaperSizeC = 4,
	idmRPrintFaxPaperSizeD = 5,
	idmRPrintFaxPaperSizeE = 6,
	idmRPrintFaxPaperSize10x14 = 22,
	idmRPrintFaxPaperSize18x24 = 15,
	idmRPrintFaxPaperSizeTopTray = 16,
	idmRPrintFaxPaperSizeBottomTray = 17,
	idmRPrintFaxPaperSizeThirdTray = 18,
	idmRPrintFaxPaperSizeHalfLetter = 20,
	idmRPrintFaxPaperSizeExecutive = 24,
}


public enum idmRemotePrintFaxPriority
{
	/// <summary>
	/// Only 0, 4 and 9 are named. Ints 1 to 3 and 5 to 8 still cast to this enum with no name, and
	/// a range check against Min and Max accepts them.
	/// </summary>
	idmRPrintFaxPriorityMin = 0,
	idmRPrintFaxPriorityDefault = 4,
	idmRPrintFaxPriorityMax = 9,
}


public enum idmRemotePrintOrientation
{
	/// <summary>
	/// Same numbers and names as idmPrintFaxOrientationType.
	/// </summary>
	idmRPrintOrientationDefault = 0,
	idmRPrintOrientationLandscape = 1,
	idmRPrintOrientationPortrait = 2,
	idmRPrintOrientationNoRotate = 3,
}


public enum idmRemotePrintOverlayStyle
{
	idmRPrintOverlayStyleNone = 0,
	idmRPrintOverlayStyleFirstPage = 1,
	idmRPrintOverlayStyleAllPages = 2,
}


public enum idmRemotePrintOverlayUnits
{
	idmRPrintOverlayUnitsInch = 0,
	idmRPrintOverlayUnitsCentimeter = 1,
}


public enum idmRemotePrintScaling
{
	/// <summary>
	/// Same numbers as idmPrintFaxScalingType.
	/// </summary>
	idmRPrintScalingNormal = 0,
	idmRPrintScalingClipBoth = 1,
	idmRPrintScalingExact = 2,
	idmRPrintScalingApproximate = 3,
	idmRPrintScalingOriginal = 4,
	idmRPrintScalingCenter = 5,
	idmRPrintScalingEnhancedExact = 6,
}


public enum idmRenditionEngineState
{
	/// <summary>
	/// Unlike most state selectors here, numbering starts at 0, so an unset value equals
	/// idmRECanDelete.
	/// </summary>
	idmRECanDelete = 0,
	idmRECanModify = 1,
	idmREModified = 2,
	idmRECanCreateST = 3,
}


public enum idmRestoreArchiveOption
{
	idmDocRestoreArchiveNoUI = 0,
	idmDocRestoreArchiveWithUI = 1,
}


public enum idmRetentionBase
{
	/// <summary>
	/// The members are 0 and 49, not 0 and 1, so the value is compared against the named members
	/// rather than treated as a boolean.
	/// </summary>
	idmRetentionBaseCloseDate = 0,
	idmRetentionBaseEntryDate = 49,
}


public enum idmRetentionDisposition
{
	/// <summary>
	/// idmRetentionDispositionDelete is 0, so an unset value means delete.
	/// </summary>
	idmRetentionDispositionArchive = 49,
	idmRetentionDispositionDelete = 0,
}


public enum idmSaveNewOptions
{
	/// <summary>
	/// Powers of two combined with |, for example idmDocSaveNewKeep | idmDocSaveNewIndexContent = 4
	/// | 16 = 20.
	/// </summary>
	idmDocSaveNewWithUIWizard = 1,
	idmDocSaveNewNoKeep = 2,
	idmDocSaveNewKeep = 4,
	idmDocSaveNewConfirmationUI = 8,
	idmDocSaveNewIndexContent = 16,
	idmDocSaveNewNoIndexContent = 32,
	idmDocSaveNewCompoundDocument = 64,
}


public enum idmSelectFolderHideControls
{
	/// <summary>
	/// Powers of two 1 to 32 that combine with |. As in idmOptions, the Nothing member is the 1 bit
	/// rather than 0.
	/// </summary>
	idmSelectFolderHideNothing = 1,
	idmSelectFolderHideTitle = 2,
	idmSelectFolderHideClass = 4,
	idmSelectFolderWriteOnly = 8,
	idmSelectFoldersOnly = 16,
	idmSelectFolderHideDocuments = 32,
}


public enum idmSelectObjectType
{
	idmSelectDocuments = 1,
	idmSelectStoredSearches = 2,
}


public enum idmSendOptions
{
	/// <summary>
	/// Powers of two, for example idmSendNoUI | idmSendCopy = 2 | 8 = 10.
	/// </summary>
	idmSendWithUI = 1,
	idmSendNoUI = 2,
	idmSendWithUIIfNeeded = 4,
	idmSendCopy = 8,
	idmSendShortcut = 16,
}


public enum idmServerCacheOptions
{
	idmServerCacheUseLibraryPreference = 0,
	idmServerCacheUseServerDefault = 1,
}


public enum idmServerPrefetchOptions
{
	/// <summary>
	/// idmServerPrefetchUseProperty and idmServerPrefetchUsePreference are both 2, so ToString on 2
	/// may give either name and a switch can list only one. The hidden idmServerPrefetchYes_VBTRUE
	/// = -1 is the Visual Basic True value, so a check for yes that compares only with 1 misses it.
	/// </summary>
	idmServerPrefetchNo = 0,
	idmServerPrefetchYes = 1,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmServerPrefetchUseProperty = 2,
	idmServerPrefetchUsePreference = 2,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmServerPrefetchYes_VBTRUE = -1,
}


public enum idmShowWindow
{
	idmShowWindowNormal = 0,
	idmShowWindowMinimize = 1,
	idmShowWindowMaximize = 2,
}


[System.Runtime.InteropServices.GuidAttribute("82664E52-62D0-11D1-8740-00805FCB9CF8")]
public enum idmStoredSearchLaunchOptions
{
	idmStoredSearchLaunchDefaults = 0,
	idmStoredSearchLaunchShowCriteria = 1,
	idmStoredSearchLaunchNoExecute = 2,
}


[System.Runtime.InteropServices.GuidAttribute("82664E54-62D0-11D1-8740-00805FCB9CF8")]
public enum idmStoredSearchRefreshOptions
{
	idmStoredSearchRefreshCriterion = 1,
	idmStoredSearchRefreshProperties = 2,
}


[System.Runtime.InteropServices.GuidAttribute("B26952C2-62BE-11D1-8740-00805FCB9CF8")]
public enum idmStoredSearchSaveNewOptions
{
	idmStoredSearchSaveNewWithUI = 1,
	idmStoredSearchSaveNewNoUI = 2,
}


[System.Runtime.InteropServices.GuidAttribute("CE5657C2-61F1-11D1-8740-00805FCB9CF8")]
public enum idmStoredSearchSaveOptions
{
	idmStoredSearchSaveCriterion = 1,
	idmStoredSearchSaveProperties = 2,
}


[System.Runtime.InteropServices.GuidAttribute("82664E53-62D0-11D1-8740-00805FCB9CF8")]
public enum idmStoredSearchStateSelector
{
	/// <summary>
	/// Ids 1 to 5 are sequential; the hidden idmStoredSearchCanView jumps to 99.
	/// </summary>
	idmStoredSearchModified = 1,
	idmStoredSearchLaunchable = 2,
	idmStoredSearchCanDelete = 3,
	idmStoredSearchIsTemplate = 4,
	idmStoredSearchIsLocal = 5,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmStoredSearchCanView = 99,
}


public enum idmStyleTemplateState
{
	/// <summary>
	/// Numbering starts at 0, so an unset value equals idmSTCanDelete.
	/// </summary>
	idmSTCanDelete = 0,
	idmSTCanModify = 1,
	idmSTModified = 2,
}


public enum idmSysTypeOptions
{
	/// <summary>
	/// No member is 0.
	/// </summary>
	idmSysTypeIS = 1,
	idmSysTypeDS = 2,
	idmSysTypeDMA = 3,
}


public enum idmTabSelect
{
	/// <summary>
	/// idmTabSelectAll = -9 is stored in two's complement with every bit set except the 8 bit. So
	/// -9 &amp; idmTabSelectDocSaveNew gives 0, while -9 &amp; idmTabSelectGeneral gives 1 and
	/// every other listed tab also tests nonzero.
	/// </summary>
	idmTabSelectAll = -9,
	idmTabSelectGeneral = 1,
	idmTabSelectSecurity = 2,
	idmTabSelectProperties = 4,
	idmTabSelectDocSaveNew = 8,
	idmTabSelectDocPreview = 16,
	idmTabSelectDocAnnotations = 32,
	idmTabSelectDocFoldersFiledIn = 64,
	idmTabSelectDocVersions = 128,
	idmTabSelectLibChangePassword = 256,
	idmTabSelectLibCheckedOutDocs = 512,
	idmTabSelectAnnoMain = 4096,
	idmTabSelectAnnoCommon = 8192,
	idmTabSelectAnnoStyle = 16384,
	[TypeLibVar(TypeLibVarFlags.FHidden)]
	idmTabSelectLinkNone = 65536,
	idmTabSelectLinkProperties = 131072,
	idmTabSelectPublished = 1048576,
}


public enum idmThreadPriority
{
	/// <summary>
	/// Ordering comparisons hold from Idle -15 up to TimeCritical 15, but the run -2 to 2 has gaps
	/// on both sides. A step such as idmThreadPriorityHighest + 1 = 3 lands on an unnamed value.
	/// </summary>
	idmThreadPriorityTimeCritical = 15,
	idmThreadPriorityHighest = 2,
	idmThreadPriorityAboveNormal = 1,
	idmThreadPriorityNormal = 0,
	idmThreadPriorityBelowNormal = -1,
	idmThreadPriorityLowest = -2,
	idmThreadPriorityIdle = -15,
}


public enum idmTrackedFileGetOptions
{
	idmTrackedFileGetWithUI = 1,
	idmTrackedFileGetNoUI = 2,
}


public enum idmTrackedFileStatus
{
	/// <summary>
	/// No member is 0.
	/// </summary>
	idmTrackedFileNone = 1,
	idmTrackedFileCheckout = 2,
}


public enum idmTypeID
{
	/// <summary>
	/// idmTypeArray = 8192 is a single bit above every other member. An OR with an element type,
	/// for example 8192 | 8 = 8200, can be split back with &amp; 8192 and &amp; ~8192. The numbers
	/// 14, 15 and 20 to 71 are unnamed.
	/// </summary>
	idmTypeEmpty = 0,
	idmTypeNull = 1,
	idmTypeShort = 2,
	idmTypeLong = 3,
	idmTypeSingle = 4,
	idmTypeDouble = 5,
	idmTypeCurrency = 6,
	idmTypeDate = 7,
	idmTypeString = 8,
	idmTypeObject = 9,
	idmTypeError = 10,
	idmTypeBoolean = 11,
	idmTypeVariant = 12,
	idmTypeUnknown = 13,
	idmTypeCharacter = 16,
	idmTypeByte = 17,
	idmTypeUnsignedShort = 18,
	idmTypeUnsignedLong = 19,
	idmTypeGuid = 72,
	idmTypeArray = 8192,
}


[System.Runtime.InteropServices.GuidAttribute("D759B5C0-57C5-11D2-992A-00805FCB0CE6")]
public enum idmUpdateModeEnum
{
	/// <summary>
	/// idmUpdateUnknown is 0 and so is the default.
	/// </summary>
	idmUpdateUnknown = 0,
	idmUpdateAutomatic = 1,
	idmUpdateManual = 2,
}


public enum idmUsers
{
	idmUsersAll = 1,
	idmUsersCurrent = 2,
}


public enum idmValidateProblemSeverity
{
	/// <summary>
	/// The values rise with severity, so value &gt;= idmActionSeverityWarning catches both warnings
	/// and failures.
	/// </summary>
	idmActionSeveritySuccess = 0,
	idmActionSeverityWarning = 1,
	idmActionSeverityFailure = 2,
}


public enum idmVersionDeleteOption
{
	/// <summary>
	/// idmVersionDeleteDefault is 0, so an unset value selects it.
	/// </summary>
	idmVersionDeleteDefault = 0,
	idmVersionDeleteForced = 1,
}


public enum idmZoomMode
{
	/// <summary>
	/// idmZoomModeCustom is 0, so an unset value selects it rather than a fit mode.
	/// </summary>
	idmZoomModeCustom = 0,
	idmZoomModeFitToWidth = 1,
	idmZoomModeFitToHeight = 2,
	idmZoomModeFitToWindow = 3,
	idmZoomModeDisplayEveryPixel = 4,
	idmZoomModeStretchToFit = 5,
}



}
