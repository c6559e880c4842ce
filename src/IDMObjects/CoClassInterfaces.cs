/*
 * Gives each COM class a .NET type that callers declare variables with and construct directly.
 * CoClass ties the interface to its class, and the single base interface supplies every member, so
 * these declarations add none of their own. Action and DocumentWizard also inherit an event
 * interface, whose ComEventInterface attribute names the provider that connects .NET handlers.
 * Constructing one whose class is not registered on the machine throws a COMException.
 */
namespace IDMObjects
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interfaces: each names its creatable class through CoClass, so `new Library()`
    /// makes a LibraryClass, and inherits that class's default interface. Each carries the Guid of
    /// that default interface.
    /// </summary>
    [ComImport, Guid("BC8098D1-2D7A-11D2-BB36-006008161DBB"), CoClass(typeof(ActionClass))]
    public interface Action : IFnAction, IFnActionEvents_Event { }

    [ComImport, Guid("BC8098E6-2D7A-11D2-BB36-006008161DBB"), CoClass(typeof(ActionDialogClass))]
    public interface ActionDialog : IFnActionDialog { }

    [ComImport, Guid("BC8098D2-2D7A-11D2-BB36-006008161DBB"), CoClass(typeof(ActionsClass))]
    public interface Actions : IFnActions { }

    /// <summary>
    /// Guid equals IFnAnnoDual's; the members come from that interface: Delete, GetState with an
    /// idmAnnoState, GetExtendedProperty and the properties dialogs.
    /// </summary>
    [ComImport, Guid("32ADAB35-74EC-5718-BB06-B1DAF1E750CB"), CoClass(typeof(AnnotationClass))]
    public interface Annotation : IFnAnnoDual { }

    [ComImport, Guid("20EE784E-4421-11D2-87E3-00805FCB9CF8"), CoClass(typeof(BehaviorClass))]
    public interface Behavior : IBehavior { }

    [ComImport, Guid("C8CF454E-9D46-5EDF-B1EB-799FECD8D1FC"), CoClass(typeof(CDRecognizerClass))]
    public interface CDRecognizer : IFnCDRecognizer { }

    /// <summary>
    /// Guid equals IFnChoiceDual's, and ChoiceClass implements both interfaces, so a Choice carries
    /// only Value and ID.
    /// </summary>
    [ComImport, Guid("887B3355-046C-59FF-A67D-5390CB4F4F9F"), CoClass(typeof(ChoiceClass))]
    public interface Choice : IFnChoiceDual { }

    [ComImport, Guid("B103B99E-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(ChoicesClass))]
    public interface Choices : IFnChoicesDual { }

    /// <summary>
    /// ClassDescription here and User below follow the same pattern as Choice: their Guids equal
    /// those of IFnClassDescriptionDual and IFnUserDual.
    /// </summary>
    [ComImport, Guid("F41D694C-54DE-5837-BD46-62772212DE40"), CoClass(typeof(ClassDescriptionClass))]
    public interface ClassDescription : IFnClassDescriptionDual { }

    /// <summary>
    /// CommandAdd, CommandArchive and CommandCancelCheckout carry the Guids of IFnAddCommand,
    /// IFnArchiveCommand and IFnCancelCheckoutCommand, which all declare the same seven members.
    /// </summary>
    [ComImport, Guid("6E3A50CA-43B8-532D-B8F2-5619F2DEFEE8"), CoClass(typeof(CommandAddClass))]
    public interface CommandAdd : IFnAddCommand { }

    [ComImport, Guid("548CDFF1-A919-11D3-8927-00104BCAD342"), CoClass(typeof(CommandAddAndLinkClass))]
    public interface CommandAddAndLink : IFnAddAndLinkCommand { }

    [ComImport, Guid("3E14A78C-C620-5E38-BCDC-F3B03E83C045"), CoClass(typeof(CommandArchiveClass))]
    public interface CommandArchive : IFnArchiveCommand { }

    [ComImport, Guid("3C56EB6E-FED9-5F1C-8933-7B255665C4FF"), CoClass(typeof(CommandCancelCheckoutClass))]
    public interface CommandCancelCheckout : IFnCancelCheckoutCommand { }

    [ComImport, Guid("E68109E1-6E96-11D2-878C-0060081EC764"), CoClass(typeof(CommandCheckinClass))]
    public interface CommandCheckin : IFnCheckinCommand { }

    [ComImport, Guid("8C12C092-727D-11D2-8792-0060081EC764"), CoClass(typeof(CommandCheckinLinkClass))]
    public interface CommandCheckinLink : IFnCheckinLinkCommand { }

    [ComImport, Guid("BC8098D5-2D7A-11D2-BB36-006008161DBB"), CoClass(typeof(CommandCheckoutClass))]
    public interface CommandCheckout : IFnCheckoutCommand { }

    [ComImport, Guid("4B042401-78C2-11D2-879A-0060081EC764"), CoClass(typeof(CommandCopyClass))]
    public interface CommandCopy : IFnCopyCommand { }

    [ComImport, Guid("85E80221-6FA9-11D3-9D70-00105AE788E7"), CoClass(typeof(CommandDeleteClass))]
    public interface CommandDelete : IFnDeleteCommand { }

    [ComImport, Guid("189D3A12-A989-11D2-8808-00805FCB9CF8"), CoClass(typeof(CommandGetCachedFileClass))]
    public interface CommandGetCachedFile : IFnGetCachedFileCommand { }

    [ComImport, Guid("EC9ED8E3-830B-11D2-879F-0060081EC764"), CoClass(typeof(CommandIndexClass))]
    public interface CommandIndex : IFnIndexCommand { }

    [ComImport, Guid("F739DC31-A6A3-11D2-8806-00805FCB9CF8"), CoClass(typeof(CommandLaunchClass))]
    public interface CommandLaunch : IFnLaunchCommand { }

    [ComImport, Guid("7A15C801-2901-11D3-9CF6-00105AE788E7"), CoClass(typeof(CommandLinkAndCancelCheckoutClass))]
    public interface CommandLinkAndCancelCheckout : IFnLinkAndCancelCheckoutCommand { }

    [ComImport, Guid("1DF31D72-0BDB-11D3-88C9-00104BCAD342"), CoClass(typeof(CustomObjectClass))]
    public interface CustomObject : IFnCustomObject { }

    [ComImport, Guid("548CDFFE-A919-11D3-8927-00104BCAD342"), CoClass(typeof(DocumentClass))]
    public interface Document : IFnDocumentDual { }

    /// <summary>
    /// Like Action, this also inherits an event interface, IFnDocumentWizardEvents_Event, whose
    /// provider type handles attaching and detaching handlers.
    /// </summary>
    [ComImport, Guid("548CDFF4-A919-11D3-8927-00104BCAD342"), CoClass(typeof(DocumentWizardClass))]
    public interface DocumentWizard : IFnDocumentWizard, IFnDocumentWizardEvents_Event { }

    [ComImport, Guid("B103B99B-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(FnEntireNetworkClass))]
    public interface FnEntireNetwork : IFnEntireNetworkDual { }

    [ComImport, Guid("390964DF-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(FnFPNumberClass))]
    public interface FnFPNumber : IFnFPNumberDual { }

    [ComImport, Guid("548CDFFD-A919-11D3-8927-00104BCAD342"), CoClass(typeof(FolderClass))]
    public interface Folder : IFnFolderDual { }

    /// <summary>
    /// Built on IFnCommand, the base of the typed command interfaces. A CommandAdd reference
    /// converts to IFnCommand but not to GenericCommand, because the two coclass interfaces are
    /// unrelated.
    /// </summary>
    [ComImport, Guid("BC8098D0-2D7A-11D2-BB36-006008161DBB"), CoClass(typeof(GenericCommandClass))]
    public interface GenericCommand : IFnCommand { }

    /// <summary>
    /// Guid equals IFnCatalogDual's, although the name differs from the class name; Logon, LogonEx,
    /// GetObject, CreateObject and the Filter methods all live on that interface.
    /// </summary>
    [ComImport, Guid("D43FE88D-4EC6-5203-95C8-20521B4FD8A8"), CoClass(typeof(LibraryClass))]
    public interface Library : IFnCatalogDual { }

    /// <summary>
    /// Link objects pass through CDRecognizer: CreateLink returns one, and ChangeLink and
    /// CanEditLink take one.
    /// </summary>
    [ComImport, Guid("548CDFF5-A919-11D3-8927-00104BCAD342"), CoClass(typeof(LinkClass))]
    public interface Link : IFnLink { }

    [ComImport, Guid("C2482D6E-3D01-11D2-991F-00805FCB0CE6"), CoClass(typeof(LinksClass))]
    public interface Links : ILinks { }

    [ComImport, Guid("B103B991-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(LocalCacheClass))]
    public interface LocalCache : IFnLocalCacheDual { }

    [ComImport, Guid("2D5C4BDD-1D17-11D3-8018-00C04F5585FF"), CoClass(typeof(LocalCacheExClass))]
    public interface LocalCacheEx : IFnLocalCacheEx { }

    [ComImport, Guid("6388E23C-4B81-11D3-8608-00805FEDB6EB"), CoClass(typeof(LocalGroupsClass))]
    public interface LocalGroups : IFnLocalGroups { }

    [ComImport, Guid("424292D3-A5F4-11D2-8557-00805FEDB6EB"), CoClass(typeof(LocalRecordClass))]
    public interface LocalRecord : IFnLocalRecord { }

    [ComImport, Guid("424292D1-A5F4-11D2-8557-00805FEDB6EB"), CoClass(typeof(LocalRecordsClass))]
    public interface LocalRecords : IFnLocalRecords { }

    [ComImport, Guid("1DF31D71-0BDB-11D3-88C9-00104BCAD342"), CoClass(typeof(MultipleValuesClass))]
    public interface MultipleValues : IFnMVSetDual { }

    [ComImport, Guid("B103B99C-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(NeighborhoodClass))]
    public interface Neighborhood : IFnNeighborhoodDual { }

    /// <summary>
    /// ObjectSet is the result type of the Library's filter methods: FilterClassDescriptions,
    /// FilterFolders, FilterQueueWorkspaces and both published-element filters.
    /// </summary>
    [ComImport, Guid("F8AE7B60-C470-11D3-BE2D-0050047CD1CA"), CoClass(typeof(ObjectSetClass))]
    public interface ObjectSet : IFnObjSetDual { }

    [ComImport, Guid("B103B99F-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(PagingClass))]
    public interface Paging : IFnPagingDual { }

    [ComImport, Guid("1DF31D75-0BDB-11D3-88C9-00104BCAD342"), CoClass(typeof(PermissionsClass))]
    public interface Permissions : IFnPermissionsList { }

    [ComImport, Guid("82D942A0-050C-11D4-9264-00105A29E810"), CoClass(typeof(PrintFaxJobClass))]
    public interface PrintFaxJob : IFnPrintFaxJobDual { }

    [ComImport, Guid("D0842531-010E-11D4-9264-00105A29E810"), CoClass(typeof(PrintFaxQueueClass))]
    public interface PrintFaxQueue : IFnPrintFaxQueueDual { }

    [ComImport, Guid("90FDEC8D-F616-11D3-9261-00105A29E810"), CoClass(typeof(PrintFaxServiceClass))]
    public interface PrintFaxService : IFnPrintFaxServiceDual { }

    [ComImport, Guid("390964D9-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(PropertiesClass))]
    public interface Properties : IFnPropertiesDual { }

    /// <summary>
    /// Property is what GetExtendedProperty returns on both Library and Annotation.
    /// </summary>
    [ComImport, Guid("390964D8-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(PropertyClass))]
    public interface Property : IFnPropertyDual { }

    [ComImport, Guid("B103B993-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(PropertyDescriptionClass))]
    public interface PropertyDescription : IFnPropertyDescriptionDual { }

    /// <summary>
    /// PropertyDescriptions comes back from ClassDescription.PropertyDescriptions and from
    /// Library.FilterPropertyDescriptions.
    /// </summary>
    [ComImport, Guid("390964DC-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(PropertyDescriptionsClass))]
    public interface PropertyDescriptions : IFnPropertyDescriptionsDual { }

    [ComImport, Guid("C02D4A11-727D-11D2-9947-00805FCB0CE6"), CoClass(typeof(PublishRequestClass))]
    public interface PublishRequest : IFnPubReqDual { }

    [ComImport, Guid("1EA627DF-7D86-11D2-9950-00805FCB0CE6"), CoClass(typeof(PublishedElementClass))]
    public interface PublishedElement : IFnPubElemDual { }

    /// <summary>
    /// A file that imports both System.Collections and IDMObjects sees two types named Queue and
    /// has to qualify this one.
    /// </summary>
    [ComImport, Guid("B103B994-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(QueueClass))]
    public interface Queue : IFnQueueDual { }

    [ComImport, Guid("B103B998-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(QueueBrowseSetClass))]
    public interface QueueBrowseSet : IFnQueueBrowseSetDual { }

    [ComImport, Guid("B103B996-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(QueueEntriesClass))]
    public interface QueueEntries : IFnQueueEntriesDual { }

    [ComImport, Guid("B103B997-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(QueueEntryClass))]
    public interface QueueEntry : IFnQueueEntryDual { }

    [ComImport, Guid("B103B995-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(QueueQuerySpecificationClass))]
    public interface QueueQuerySpecification : IFnQueueQuerySpecificationDual { }

    [ComImport, Guid("B103B999-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(QueueWorkspaceClass))]
    public interface QueueWorkspace : IFnQueueWorkspaceDual { }

    [ComImport, Guid("38725BD2-3218-11D2-990E-00805FCB0CE6"), CoClass(typeof(RecognizerPlugInClass))]
    public interface RecognizerPlugIn : ILinkRecognizerPlugIn { }

    [ComImport, Guid("865F16A0-92E3-11D3-BE18-0050047CD1CA"), CoClass(typeof(RelationshipClass))]
    public interface Relationship : IFnRelationDual { }

    [ComImport, Guid("548CDFF9-A919-11D3-8927-00104BCAD342"), CoClass(typeof(RemotePrintFaxClass))]
    public interface RemotePrintFax : IFnRemotePrinterDual { }

    [ComImport, Guid("D8F8529D-6F80-11D2-9E0E-006008911CD3"), CoClass(typeof(RenditionEngineClass))]
    public interface RenditionEngine : IFnRenditionEngine { }

    [ComImport, Guid("548CE000-A919-11D3-8927-00104BCAD342"), CoClass(typeof(ResultColumnsClass))]
    public interface ResultColumns : IFnResultColumns { }

    [ComImport, Guid("B103B99A-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(ServerCacheClass))]
    public interface ServerCache : IFnServerCacheDual { }

    [ComImport, Guid("1DF31D77-0BDB-11D3-88C9-00104BCAD342"), CoClass(typeof(SessionManagerClass))]
    public interface SessionManager : IFnSessions { }

    [ComImport, Guid("390964D2-0BDA-11D3-88C9-00104BCAD342"), CoClass(typeof(StoredSearchClass))]
    public interface StoredSearch : ICoFnStoredSearch { }

    [ComImport, Guid("F116020E-7E40-11D2-9E11-006008911CD3"), CoClass(typeof(StyleTemplateClass))]
    public interface StyleTemplate : IFnStyleTemplate { }

    [ComImport, Guid("1DF31D78-0BDB-11D3-88C9-00104BCAD342"), CoClass(typeof(TrackedFileClass))]
    public interface TrackedFile : IFnTrackedFile { }

    [ComImport, Guid("1DF31D79-0BDB-11D3-88C9-00104BCAD342"), CoClass(typeof(TrackedFilesClass))]
    public interface TrackedFiles : IFnTrackedFiles { }

    [ComImport, Guid("BD3189A4-2694-11D0-B200-0020AF398F15"), CoClass(typeof(TypeDescriptionClass))]
    public interface TypeDescription : IFnTypeDescriptionDual { }

    /// <summary>
    /// IFnCatalogDual.ActiveUser returns this type; its only member is Name.
    /// </summary>
    [ComImport, Guid("6F077582-0C6A-53F2-89FF-D66F3F846472"), CoClass(typeof(UserClass))]
    public interface User : IFnUserDual { }

    /// <summary>
    /// Inside namespace IDMObjects the name Version resolves to this interface. A file that imports
    /// both System and IDMObjects gets an ambiguity error for Version, and likewise for Action, and
    /// has to qualify them.
    /// </summary>
    [ComImport, Guid("1DF31D7C-0BDB-11D3-88C9-00104BCAD342"), CoClass(typeof(VersionClass))]
    public interface Version : IFnVersionableDual { }
}
