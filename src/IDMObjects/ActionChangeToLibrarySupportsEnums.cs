/*
 * Named integer constants that the library's COM methods take as options and return as states or
 * results; IFnCatalogDual, IFnAnnoDual and the command interfaces declare parameters of several of
 * these types. Each value crosses the COM boundary as its number, so the position of an implicitly
 * numbered member is its value, and inserting or reordering members changes what callers send.
 * Some enums are sequential ids starting at 0 or 1, others use powers of two that can be OR-ed,
 * and none carries [Flags]. An enum that starts at 1 leaves 0, the value of an unassigned field,
 * without a name.
 */
using System.Runtime.InteropServices;

namespace IDMObjects
{
	/// <summary>
	/// Numbered by position from 0 to 12, so idmActionTargetObjectLinkChildPropChange is 12 and any
	/// member added above it would shift it.
	/// </summary>
	public enum idmActionChangeEnum
	{
		idmActionTargetObjectTitlePropChange,
		idmActionTargetObjectVersionPropChange,
		idmActionTargetObjectFilepathPropChange,
		idmActionTargetObjectPropChange,
		idmActionTargetObjectChange,
		idmActionFilepathPropChange,
		idmActionSelectedCommandChange,
		idmActionSubActionAddChange,
		idmActionSubActionRemoveChange,
		idmActionCommandAddChange,
		idmActionCommandRemoveChange,
		idmActionTargetVersionChange,
		idmActionTargetObjectLinkChildPropChange
	}

	/// <summary>
	/// FHidden on the type and on each member keeps them out of type-library browser listings; C#
	/// code still sees the values 0 to 2 and can use them.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public enum idmActionCompare
	{
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmActionCompareNone,
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmActionCompareTargetObject,
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmActionCompareFilePath
	}

	public enum idmActionDlgExecuteStatus
	{
		idmActionDlgNotExecuted,
		idmActionDlgSucceeded,
		idmActionDlgFailed,
		idmActionDlgSucceededWithWarning
	}

	public enum idmActionDlgMode
	{
		idmActionDlgNoExecute,
		idmActionDlgExecute
	}

	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public enum idmActionPeer
	{
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmActionPeerCyclicBefore,
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmActionPeerCyclicAfter,
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmActionPeerNonCyclicBefore,
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmActionPeerNonCyclicAfter
	}

	/// <summary>
	/// The 90 members take the values 0 to 89 by position: idmActionSuccess is 0,
	/// idmActionExecuteSuccess is 63 and idmActionSkipDocInReplica is 89.
	/// </summary>
	public enum idmActionProblemEnum
	{
		idmActionSuccess,
		idmActionNoSelectedCommand,
		idmActionWrongTarget,
		idmActionNoFilePath,
		idmActionInvalidFilePath,
		idmActionInvalidFilePathDir,
		idmActionFilePathCollision,
		idmActionBadLinkTarget,
		idmActionRequiredCommandOptionNotSet,
		idmActionOptionalCommandOptionNotSet,
		idmActionFailure,
		idmActionAbsoluteLink,
		idmActionUpwardLink,
		idmActionFileBusy,
		idmActionLinkPathTypeUnsupported,
		idmActionNoDataInUserStore,
		idmActionInvalidDataInUserStore,
		idmActionRequiresRelativePath,
		idmActionRequiresAbsolutePath,
		idmActionNoPermission,
		idmActionNoDocType,
		idmActionRequiredPropertiesNotSet,
		idmActionExecutionFailed,
		idmActionCannotArchive,
		idmActionCannotReclaim,
		idmActionCannotIndex,
		idmActionCannotDeindex,
		idmActionCannotCheckin,
		idmActionCannotCheckout,
		idmActionPubElemErr,
		idmActionPubElemInputFormat,
		idmActionPubElemStyleFormat,
		idmActionPubElemSrcID,
		idmActionPubElemZeroSize,
		idmActionPubElemAccessSrc,
		idmActionPubElemAccessTargetLib,
		idmActionPubElemTargetID,
		idmActionPubElemAddTargetRend,
		idmActionPubElemAccessPadLib,
		idmActionPubElemPadID,
		idmActionPubElemRendServer,
		idmActionPubElemCreatePDF,
		idmActionPubElemNoErr,
		idmActionPubElemPublished,
		idmActionPubElemInQueue,
		idmActionPubElemInWork,
		idmActionDocumentNotAccessible,
		idmActionLinkHasNoChild,
		idmActionParentNotArchived,
		idmActionChildArchived,
		idmActionCannotCopyToLink,
		idmActionDifferentLibrary,
		idmActionFileArchived,
		idmActionDynLinkToOldVersion,
		idmActionLinkIsReplica,
		idmActionDetachedSubAction,
		idmActionOverwritingFile,
		idmActionCannotOverwrite,
		idmActionCannotCreateDir,
		idmActionUsingBitmap,
		idmActionCannotEditLinkBecausePref,
		idmActionCannotEditLinkBecauseLink,
		idmActionOldBitmap,
		idmActionExecuteSuccess,
		idmActionCannotCancelCheckout,
		idmActionFilepathCollisionWithinTree,
		idmActionNotCheckedIn,
		idmActionNotCheckedOut,
		idmActionDocNotArchived,
		idmActionNotCheckedOut_CCO,
		idmActionNotRestored,
		idmActionNotIndexed,
		idmActionNotDeindexed,
		idmActionCannotMakePermanent,
		idmActionCannotMakeImpermanent,
		idmActionNotMakePermanent,
		idmActionNotMakeImpermanent,
		idmActionManuallyLinked,
		idmActionCannotDelete,
		idmActionCannotDeleteStrongLink,
		idmActionDeletingOrphan,
		idmActionNewDocInReplica,
		idmActionMissingDocInReplica,
		idmActionCannotCopyExternalDoc,
		idmActionCannotAddReplica,
		/// <summary>
		/// The idmBehavior prefix starts here, but the numbering continues unbroken:
		/// idmBehaviorInvalidRelativePath is 85 and idmBehaviorInternalError is 88.
		/// </summary>
		idmBehaviorInvalidRelativePath,
		idmBehaviorInvalidAbsolutePath,
		idmBehaviorInvalidPathUsage,
		idmBehaviorInternalError,
		idmActionSkipDocInReplica
	}

	public enum idmActionPropIdEnum
	{
		idmActionPropNone,
		idmActionPropVersion,
		idmActionPropTitle,
		idmActionPropFilePath,
		idmActionPropLinkChild
	}

	public enum idmAnnoArrowhead
	{
		idmArrowheadNone,
		idmArrowheadSmall,
		idmArrowheadMedium,
		idmArrowheadLarge
	}

	public enum idmAnnoBackMode
	{
		idmBackModeTransparent = 1,
		idmBackModeOpaque
	}

	public enum idmAnnoLineStyle
	{
		idmLineStyleSolid,
		idmLineStyleDash,
		idmLineStyleDot,
		idmLineStyleDashDot,
		idmLineStyleDashDotDot
	}

	public enum idmAnnoState
	{
		/// <summary>
		/// Sequential ids 1 to 3, passed one at a time to IFnAnnoDual.GetState; they are not bits,
		/// because idmAnnoModified | idmAnnoCanDelete is 3, the value of idmAnnoCanModify.
		/// </summary>
		idmAnnoModified = 1,
		idmAnnoCanDelete,
		idmAnnoCanModify
	}

	public enum idmArchive
	{
		idmArchiveDispose,
		idmArchiveReclaim
	}

	public enum idmAutoPaging
	{
		idmAutoPagingDisable,
		idmAutoPagingHighPriority,
		idmAutoPagingLowPriority
	}

	/// <summary>
	/// Three states, False 0, True 1 and Unknown 2, so a plain test against idmBooleanTrue treats
	/// Unknown the same as False.
	/// </summary>
	public enum idmBoolean
	{
		idmBooleanFalse,
		idmBooleanTrue,
		idmBooleanUnknown
	}

	/// <summary>
	/// Only four points are named, Darker 0, Normal 50, Lighter 100 and Enhance 101; the values
	/// between them have no names.
	/// </summary>
	public enum idmBrightness
	{
		idmBrightnessDarker,
		idmBrightnessNormal = 50,
		idmBrightnessLighter = 100,
		idmBrightnessEnhance = 101
	}

	public enum idmCDArchive
	{
		idmCDArchiveDispose,
		idmCDArchiveReclaim
	}

	public enum idmCDCancelCheckout
	{
		idmCDCancelCheckoutKeep = 1,
		idmCDCancelCheckoutWithUI = 2
	}

	public enum idmCDCheckout
	{
		/// <summary>
		/// Powers of two that can be combined: idmCDCheckoutNoOverwrite | idmCDCheckoutWithUI is 3,
		/// and adding idmCDCheckoutOverwritePrompt makes it 11.
		/// </summary>
		idmCDCheckoutNoOverwrite = 1,
		idmCDCheckoutWithUI,
		idmCDCheckoutDontCreateDirIfNeeded = 4,
		idmCDCheckoutOverwritePrompt = 8
	}

	public enum idmCDCheckoutNoCopy
	{
		idmCDCheckoutNoCopyWithUI = 1
	}

	public enum idmCDCopyOptions
	{
		/// <summary>
		/// Same numbers as idmCDCheckout, member for member: 1, 2, 4 and 8.
		/// </summary>
		idmCDCopyNoOverwrite = 1,
		idmCDCopyWithUI,
		idmCDCopyDontCreateDirIfNeeded = 4,
		idmCDCopyOverwritePrompt = 8
	}

	public enum idmCDDeleteOptions
	{
		idmCDDeleteChildren,
		idmCDDeleteOrphans,
		idmCDDeleteParentOnly
	}

	public enum idmCDGetChildrenStopRule
	{
		idmCDGetChildrenNoDuplicateDocs,
		idmCDGetChildrenDuplicateDocs
	}

	public enum idmCDGetOptions
	{
		/// <summary>
		/// idmCDGetChildren is 0, so a mask test can never detect it. idmCDUseDSA is 61440
		/// (0xF000), well above the other values, so idmCDGetParent | idmCDUseDSA is 61441.
		/// </summary>
		idmCDGetChildren,
		idmCDGetParent,
		idmCDGetChildrenWithUI = 2,
		idmCDUseDSA = 61440
	}

	public enum idmCDIndex
	{
		idmCDIndexContent,
		idmCDIndexContentDeindex
	}

	public enum idmCDLaunchOptions
	{
		idmCDLaunchIDMViewer,
		idmCDLaunchNativeApplication,
		idmCDLaunchNativeAppWithUI,
		idmCDLaunchViewStructure
	}

	public enum idmCDPermanent
	{
		idmCDMakePermanent,
		idmCDMakeImpermanent
	}

	public enum idmCDPrinterType
	{
		idmCDPrintNative,
		idmCDPrintNativeWithUI,
		idmCDPrintViewer
	}

	public enum idmCDRefreshOptions
	{
		idmCDRefreshAll,
		idmCDRefreshCompoundProperties,
		idmCDRefreshCompoundLinks,
		/// <summary>
		/// Hidden member with the value 3, placed after the three listed refresh options.
		/// </summary>
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmCDRefreshBehavior
	}

	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public enum idmCDSendOptions
	{
		idmCDSendNoUI,
		idmCDSendWithUI,
		idmCDSendWithUIIfNeeded
	}

	public enum idmCancelCheckout
	{
		idmCancelCheckoutKeep = 1,
		idmCancelCheckoutNoKeep
	}

	public enum idmCheckin
	{
		/// <summary>
		/// Powers of two from 1 to 128; for example, idmCheckinKeep | idmCheckinIndex |
		/// idmCheckinWithUI is 1 + 16 + 128 = 145.
		/// </summary>
		idmCheckinKeep = 1,
		idmCheckinNoKeep,
		idmCheckinExternal = 4,
		idmCheckinCompoundDocument = 8,
		idmCheckinIndex = 16,
		idmCheckinNoIndex = 32,
		idmCheckinConfirmationUI = 64,
		idmCheckinWithUI = 128
	}

	public enum idmCheckout
	{
		/// <summary>
		/// Its only member is 4, the same number idmCopy.idmCopyOverwrite uses; neither enum has a
		/// name for 1 or 2.
		/// </summary>
		idmCheckoutOverwrite = 4
	}

	[Guid("380F7820-57C5-11D2-992A-00805FCB0CE6")]
	public enum idmChildVisibleEnum
	{
		idmVisibleUnknown,
		idmChildVisibleAsIcon,
		idmChildVisibleEmbedded,
		idmChildVisibleAsLink,
		idmChildVisibleAppended
	}

	[Guid("15111DA0-C859-11D2-9011-00104BCAD357")]
	public enum idmColumnAlignment
	{
		idmAlignmentLeft,
		idmAlignmentRight,
		idmAlignmentCenter
	}

	public enum idmCommandOverride
	{
		idmCommandOverrideNone,
		idmCommandOverrideSkip,
		idmCommandOverrideCopy,
		idmCommandOverrideLinkOnly
	}

	public enum idmCommandState
	{
		/// <summary>
		/// Powers of two, 1, 2 and 4, taken by the GetState method of IFnAddCommand,
		/// IFnArchiveCommand and IFnCancelCheckoutCommand.
		/// </summary>
		idmCommandUsesFilePath = 1,
		idmCommandUsesVersion,
		idmCommandUsesUserStore = 4
	}

	public enum idmCopy
	{
		idmCopyOverwrite = 4
	}

	[Guid("9F1596C0-5D58-11D1-B27F-00805FCB2CFD")]
	public enum idmCustomObjectRefreshOptions
	{
		idmCustomObjectRefreshProperties
	}

	[Guid("23A05910-5EB6-11D1-B27F-00805FCB2CFD")]
	public enum idmCustomObjectState
	{
		/// <summary>
		/// Unlike idmDocState and idmFolderState, this enum starts at 0: CanDelete is 0 and
		/// Modified is 3.
		/// </summary>
		idmCustomObjectCanDelete,
		idmCustomObjectReserved,
		idmCustomObjectCanModify,
		idmCustomObjectModified
	}

	[Guid("EDF61B20-4E39-11D1-B5FF-00805FCBF45B")]
	public enum idmDSAccessLevels
	{
		idmDSAccessNone,
		idmDSAccessViewer,
		idmDSAccessAuthor,
		idmDSAccessOwner,
		idmDSAccessAdmin
	}

	public enum idmDialogExit
	{
		idmDialogExitOK,
		idmDialogExitCancel
	}

	public enum idmDocFilterPE
	{
		idmDocPECurVers,
		idmDocPEUniqueVers,
		idmDocPEAllVers,
		idmDocPEUniqueLatestVers
	}

	public enum idmDocFormField
	{
		idmDocFormFieldNames
	}

	public enum idmDocLaunchOption
	{
		idmDocLaunchIDMViewer,
		idmDocLaunchNativeApplication
	}

	public enum idmDocPROption
	{
		idmDocPRNew,
		idmDocPRVersion,
		idmDocPRReplace
	}

	public enum idmDocRefreshOptions
	{
		idmRefreshAll = 1,
		idmRefreshProperties,
		idmRefreshAnnotations = 16
	}

	public enum idmDocRelationshipFilter
	{
		idmDocRelFilterAllVers,
		idmDocRelFilterVer
	}

	public enum idmDocState
	{
		idmDocCanDelete = 1,
		idmDocCanAnnotate,
		idmDocCanCheckout,
		idmDocCanCheckin,
		idmDocCanCancelCheckout,
		idmDocCheckedout,
		idmDocAnnotated,
		idmDocLatestVersion,
		idmDocModified,
		idmDocAnnosModified,
		/// <summary>
		/// The explicit 12 leaves 11 unused, and idmDocIsExternalDocument = 23 below leaves 22
		/// unused; the implicit members in between keep counting, so idmDocIsReplica is 19.
		/// </summary>
		idmDocIndexed = 12,
		idmDocArchived = 13,
		idmDocCanArchive,
		idmDocCanReclaim,
		idmDocCanIndex,
		idmDocCanDeindex,
		idmDocCanModifyProperties,
		idmDocIsReplica,
		idmDocHasValidClass,
		idmDocCanRemotePrint,
		idmDocIsExternalDocument = 23,
		idmDocIsNewDocument,
		idmDocHasChild,
		idmDocIsChild,
		idmDocAllowLinks,
		idmDocAllowStrongLinks,
		idmDocCanView,
		idmDocCanMakePermanent,
		idmDocCanMakeImpermanent,
		idmDocIsPermanent,
		idmDocCanPublish,
		idmDocHasBeenPublished,
		idmDocIsPublished,
		/// <summary>
		/// These two are declared out of numeric order: idmDocIsPublished is 35, this member is 37,
		/// the next is 36, and idmDocIsReportMgrPDF resumes at 38. Because their values are
		/// explicit, moving either line does not change it.
		/// </summary>
		idmDocHasManualLinks = 37,
		idmDocCanSendCopy = 36,
		idmDocIsReportMgrPDF = 38,
		idmDocAllowsRel,
		idmDocAllowsRelWithPreventHeadDelete,
		idmDocHasMKFReadAccess
	}

	public enum idmDocumentWizardExecuteStatus
	{
		idmDocumentWizardNotExecuted = 1,
		idmDocumentWizardSucceeded,
		idmDocumentWizardFailed
	}

	public enum idmDocumentWizardMode
	{
		idmDocumentWizardModeExecute = 1,
		idmDocumentWizardModeNoExecute
	}

	public enum idmDocumentWizardOperation
	{
		idmDocumentWizardOperationAdd = 1,
		idmDocumentWizardOperationCheckin,
		idmDocumentWizardOperationPublish
	}

	public enum idmExecuteStatus
	{
		idmActionNotReadyToExecute,
		idmActionCanExecuteWithWarning,
		idmActionReadyToExecute,
		idmActionExecuteFirstFailed,
		idmActionExecuteFinalFailed,
		idmActionExecuteSucceeded,
		idmActionExecuteFirstSucceededWithWarning,
		idmActionExecuteFinalSucceededWithWarning,
		idmActionDisabled
	}

	public enum idmFailureBehavior
	{
		idmContinueOnFailure,
		idmAbortOnFailure,
		idmPromptOnFailure
	}

	[Guid("35CAAB60-57C4-11D2-992A-00805FCB0CE6")]
	public enum idmFileLinkEnum
	{
		idmFileLinkUnknown,
		idmFileLinkRelative,
		idmFileLinkAbsolute,
		idmFileLinkBothRelativePreferred,
		idmFileLinkBothAbsolutePreferred,
		idmFileLinkCustom
	}

	public enum idmFolderContent
	{
		idmFolderContentDocument = 1,
		idmFolderContentStoredSearch
	}

	public enum idmFolderLaunchOption
	{
		idmLaunchExplorerExplore = 1,
		idmLaunchExplorerOpen
	}

	public enum idmFolderRefreshOption
	{
		idmFolderRefreshAll = 1,
		idmFolderRefreshProperties,
		idmFolderRefreshContents = 4,
		idmFolderRefreshSubFolders = 8
	}

	public enum idmFolderReplType
	{
		idmFolderNone = 1,
		idmFolderSource,
		idmFolderTarget
	}

	public enum idmFolderState
	{
		/// <summary>
		/// Sequential ids 1 to 9, not bits: idmFolderCanDelete | idmFolderCanModify is 3, the value
		/// of idmFolderCanFileIn. The explicit 4 on idmFolderModified equals what its position
		/// alone would give.
		/// </summary>
		idmFolderCanDelete = 1,
		idmFolderCanModify,
		idmFolderCanFileIn,
		idmFolderModified = 4,
		idmFolderIsReplica,
		idmFolderCanCreateSubFolder,
		idmFolderCanUnfile,
		idmFolderCanMove,
		idmFolderIsVirtual
	}

	public enum idmFolderStatus
	{
		/// <summary>
		/// Active is 0, Closed 1 and Both 2; IFnCatalogDual.FilterFolders defaults to
		/// idmFolderStatusBoth.
		/// </summary>
		idmFolderStatusActive,
		idmFolderStatusClosed,
		idmFolderStatusBoth
	}

	public enum idmGetCachedFileOptions
	{
		idmDocGetOriginalFileName = 1,
		idmDocGetCOLDTextFileName,
		/// <summary>
		/// idmUseDSA here is 3, not the 61440 of idmCDGetOptions.idmCDUseDSA, so the two similar
		/// names carry different numbers.
		/// </summary>
		idmUseDSA
	}

	[Guid("E1829D91-549C-11D1-B605-00805FCBF45B")]
	public enum idmISAccessLevels
	{
		idmISAccessRead = 1,
		idmISAccessWrite,
		idmISAccessAX
	}

	public enum idmISSearchDocumentState
	{
		idmISSearchDocumentStateActive,
		idmISSearchDocumentStateClosed,
		idmISSearchDocumentStateAll
	}

	public enum idmISSearchFolderState
	{
		idmISSearchFolderStateActive,
		idmISSearchFolderStateClosed,
		idmISSearchFolderStateAll
	}

	public enum idmIndex
	{
		idmIndexContent,
		idmIndexContentDeindex
	}

	public enum idmIndexOptions
	{
		idmIndexOptionsDefault,
		idmIndexOptionsIndex,
		idmIndexOptionsNoIndex
	}

	public enum idmKeepOptions
	{
		idmKeepOptionsDefault,
		idmKeepOptionsKeep,
		idmKeepOptionsNoKeep
	}

	public enum idmLibraryCreateObject
	{
		idmCreateExternalDocument = 1,
		idmCreateZeroVersionDocument
	}

	public enum idmLibraryFilterClass
	{
		idmFilterClassAll,
		idmFilterClassAllowsInstance
	}

	public enum idmLibraryLogon
	{
		/// <summary>
		/// idmLogonOptNoUI is 0, the default Options of Logon and LogonEx; OR-ing it onto another
		/// value changes nothing.
		/// </summary>
		idmLogonOptNoUI,
		idmLogonOptWithUI,
		idmLogonOptUseNetworkNoUI = 2,
		idmLogonOptUseNetworkWithUI = 4,
		idmLogonOptServerNoUI = 8,
		idmLogonOptServerNetworkNoUI = 16,
		[TypeLibVar(TypeLibVarFlags.FHidden)]
		idmLogonOptUseToken = 50
	}

	public enum idmLibraryPreference
	{
		idmLibraryPreferenceLabel = 1,
		idmLibraryPreferenceAlternateCache
	}

	public enum idmLibraryPublishedElement
	{
		idmLibraryPEAll = 1,
		idmLibraryPEInQueue,
		idmLibraryPEInWork,
		idmLibraryPEInError
	}

	public enum idmLibraryRefresh
	{
		/// <summary>
		/// Distinct bits 1, 8, 32 and 64, so idmLibraryRefreshTopFolders |
		/// idmLibraryRefreshPermissions is 40; IFnCatalogDual.Refresh defaults to
		/// idmLibraryRefreshAll (1).
		/// </summary>
		idmLibraryRefreshAll = 1,
		idmLibraryRefreshTopFolders = 8,
		idmLibraryRefreshPermissions = 32,
		idmLibraryRefreshLabel = 64
	}

	public enum idmLibraryState
	{
		/// <summary>
		/// Sequential ids 1 to 12 for IFnCatalogDual.GetState, not bits: idmLibraryLoggedOn |
		/// idmLibraryCanAddRootLevelFolders is 3, which is idmLibrarySupportsPermissions.
		/// </summary>
		idmLibraryLoggedOn = 1,
		idmLibraryCanAddRootLevelFolders,
		idmLibrarySupportsPermissions,
		idmLibraryModified,
		idmLibraryCanAddDocuments,
		idmLibraryIndexDocumentsByDefault,
		idmLibrarySupportsCompoundDocuments,
		idmLibrarySupportsAnnotations,
		idmLibrarySupportsPublishing,
		idmLibraryCanCreateRenditionEngine,
		idmLibrarySupportsRelationshipObject,
		idmLibrarySupportsReplication
	}

	public enum idmLibrarySupports
	{
		/// <summary>
		/// Sequential ids 1 to 11 for IFnCatalogDual.Supports; idmSupportsReplication is 11, while
		/// idmLibraryState.idmLibrarySupportsReplication is 12.
		/// </summary>
		idmSupportsAnnotations = 1,
		idmSupportsDocDelete,
		idmSupportsDocPages,
		idmSupportsDocVersions,
		idmSupportsRemotePrint,
		idmSupportsACLModifications,
		idmSupportsQueues,
		idmSupportsContentSearch,
		idmSupportsCustomObject,
		idmSupportsStoredSearch,
		idmSupportsReplication
	}
}
