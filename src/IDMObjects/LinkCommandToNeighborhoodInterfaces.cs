/*
 * Declares managed views of COM interfaces for two commands, local caches, a local database,
 * collections of groups and records, a multi-valued set and a neighborhood object. Each interface
 * is ComImport with a fixed GUID, and each member is marked InternalCall with a runtime code type.
 * There is no managed body, so the runtime forwards each call to the COM object behind the
 * reference. DispIds pin members for late-bound callers, while declaration order fixes the vtable
 * slots used by early-bound calls, so members must not be reordered, inserted or removed. Values
 * cross the boundary as VARIANTs (object with Struct), IDispatch or interface pointers and BSTR
 * strings.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
    /// <summary>
    /// Although it derives from IFnCommand, .NET interop lays out this interface's vtable from the
    /// members declared here. That makes the sequence from ExecuteFirst to GetState the slot order
    /// callers rely on.
    /// </summary>
    [ComImport, TypeLibType((short)4160), Guid("BE41D0E1-741B-11D2-8794-0060081EC764")]
    public interface IFnLinkCommand : IFnCommand
    {
        /// <summary>
        /// PreserveSig is not set, so a failing HRESULT from the COM object surfaces as an
        /// exception. The int returned here is the method's retval value, not the HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        /// <summary>
        /// The interface itself enforces no order between ExecuteFirst and ExecuteFinal; any
        /// sequencing is decided by the COM implementation and its callers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(3)]
        bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(4)]
        bool OnDeselect();
        
        /// <summary>
        /// The C# compiler bakes the default of 0 for hParentWnd into every call site that omits
        /// it. Changing it here affects only callers compiled afterward.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        
        /// <summary>
        /// The result is an interface pointer wrapped as ProblemDescription; a null pointer from
        /// COM arrives as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([MarshalAs(UnmanagedType.Interface), In] Action pParentAction);
        
        /// <summary>
        /// DispId 0xd (13) leaves a gap after 6 for late-bound lookup. In the vtable, GetState
        /// still comes directly after Validate.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(0xd)]
        bool GetState([In] idmCommandState State);
    }

    /// <summary>
    /// Two pairs of candidate methods coexist, each taking a Session VARIANT first. The underscore
    /// pair at 12 and 13 takes one PrefetchToServerCache VARIANT and carries a TypeLibFunc flag.
    /// The pair at 0x11 and 0x12 takes separate ServerPrefetchOptions and ServerCacheOptions
    /// VARIANTs instead.
    /// </summary>
    [Guid("B103B991-0BDA-11D3-88C9-00104BCAD342"), ComImport, TypeLibType((short)4176), DefaultMember("ObjectType")]
    public interface IFnLocalCacheDual
    {
        /// <summary>
        /// The result is a VARIANT mapped to object, so its runtime type depends on what the COM
        /// side places in it. The Session parameters below are marshaled the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(11)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object CreatePrefetchSession();
        
        /// <summary>
        /// [Optional] object parameters may be omitted in C#. Interop then passes Type.Missing,
        /// which reaches COM as a VARIANT marking the argument as not supplied.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), TypeLibFunc((short)0x40), DispId(12)]
        void _AddPrefetchCandidate([In, MarshalAs(UnmanagedType.Struct)] object Session, [In, MarshalAs(UnmanagedType.IDispatch)] object Document, [In] int FirstPage, [In] int LastPage, [Optional, In, MarshalAs(UnmanagedType.Struct)] object AlternateServerCache, [Optional, In, MarshalAs(UnmanagedType.Struct)] object PrefetchToServerCache);
        
        /// <summary>
        /// ObjSetOfDocOrDoc is marshaled as IDispatch, so any COM-visible object compiles here;
        /// which kinds are accepted is decided on the COM side.
        /// </summary>
        [TypeLibFunc((short)0x40), DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void _AddPrefetchCandidates([In, MarshalAs(UnmanagedType.Struct)] object Session, [In, MarshalAs(UnmanagedType.IDispatch)] object ObjSetOfDocOrDoc, [Optional, In, MarshalAs(UnmanagedType.Struct)] object AlternateServerCache, [Optional, In, MarshalAs(UnmanagedType.Struct)] object PrefetchToServerCache);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(14)]
        void ClearPrefetchCandidates([In, MarshalAs(UnmanagedType.Struct)] object Session);
        
        /// <summary>
        /// Unlike the candidate methods, all seven arguments are required. The five identifiers
        /// travel as VARIANTs, while Page and PageCount are plain 32-bit ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(15), TypeLibFunc((short)0x40)]
        void MarkRetrieved([In, MarshalAs(UnmanagedType.Struct)] object SystemType, [In, MarshalAs(UnmanagedType.Struct)] object Library, [In, MarshalAs(UnmanagedType.Struct)] object AlternateServerCache, [In, MarshalAs(UnmanagedType.Struct)] object LogonId, [In, MarshalAs(UnmanagedType.Struct)] object DocumentID, [In] int Page, [In] int PageCount);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(0x10)]
        void ResetProperties();
        
        /// <summary>
        /// Matches _AddPrefetchCandidate up to LastPage, but ends with three optional VARIANTs
        /// instead of two. Any that are omitted arrive as missing arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(0x11)]
        void AddPrefetchCandidate([In, MarshalAs(UnmanagedType.Struct)] object Session, [In, MarshalAs(UnmanagedType.IDispatch)] object Document, [In] int FirstPage, [In] int LastPage, [Optional, In, MarshalAs(UnmanagedType.Struct)] object AlternateServerCache, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerPrefetchOptions, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerCacheOptions);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(0x12)]
        void AddPrefetchCandidates([In, MarshalAs(UnmanagedType.Struct)] object Session, [In, MarshalAs(UnmanagedType.IDispatch)] object ObjSetOfDocOrDoc, [Optional, In, MarshalAs(UnmanagedType.Struct)] object AlternateServerCache, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerPrefetchOptions, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerCacheOptions);
    }

    /// <summary>
    /// Mirrors the candidate methods of IFnLocalCacheDual without the Session argument, so
    /// candidates are added and cleared on this object itself. MarkRetrieved differs only in
    /// parameter names, which do not change how arguments are passed positionally.
    /// </summary>
    [ComImport, Guid("2D5C4BDD-1D17-11D3-8018-00C04F5585FF"), TypeLibType((short)4160)]
    public interface IFnLocalCacheEx
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)]
        void ClearPrefetchCandidates();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(3), TypeLibFunc((short)0x40)]
        void MarkRetrieved([In, MarshalAs(UnmanagedType.Struct)] object vaSystemType, [In, MarshalAs(UnmanagedType.Struct)] object vaCatalog, [In, MarshalAs(UnmanagedType.Struct)] object vaAlternateServerCache, [In, MarshalAs(UnmanagedType.Struct)] object vaLogonId, [In, MarshalAs(UnmanagedType.Struct)] object vaDocumentID, [In] int lPage, [In] int lPageCount);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(4)]
        void AddPrefetchCandidate([In, MarshalAs(UnmanagedType.IDispatch)] object Document, [In] int FirstPage, [In] int LastPage, [Optional, In, MarshalAs(UnmanagedType.Struct)] object AlternateServerCache, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerPrefetchOptions, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerCacheOptions);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        void AddPrefetchCandidates([In, MarshalAs(UnmanagedType.IDispatch)] object ObjSetOfDocOrDoc, [Optional, In, MarshalAs(UnmanagedType.Struct)] object AlternateServerCache, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerPrefetchOptions, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ServerCacheOptions);
    }

    /// <summary>
    /// Version is read-only in this view, since only a getter is declared.
    /// </summary>
    [ComImport, Guid("07385041-80B7-11D3-8647-00805FEDB6EB"), TypeLibType((short)4176)]
    public interface IFnLocalDbXML
    {
        [DispId(1)]
        string Version
        {
            // BStr marshaling turns the returned COM string into a managed string; a null BSTR
            // arrives as null.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(1)]
            get;
        }
        
        /// <summary>
        /// Archive and Restore each take one BSTR path and return nothing, so a failure can only
        /// surface as an exception from a failing HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)]
        void Archive([MarshalAs(UnmanagedType.BStr), In] string Path);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(3)]
        void Restore([MarshalAs(UnmanagedType.BStr), In] string Path);
    }

    /// <summary>
    /// Because it extends IEnumerable, foreach works directly on the COM collection through the
    /// enumerator member declared below.
    /// </summary>
    [ComImport, Guid("6388E23C-4B81-11D3-8608-00805FEDB6EB"), TypeLibType((short)0x1040)]
    public interface IFnLocalGroups : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM id for _NewEnum. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, and new hides IEnumerable.GetEnumerator. The marshaler
        /// string names a strong-named assembly, so it must stay exact to load.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), TypeLibFunc((short)1), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        void AddItem([In, MarshalAs(UnmanagedType.Interface)] LocalGroup newGrp);
        
        /// <summary>
        /// newGrps goes in, and a second collection comes back through pErrGrps. That parameter is
        /// out-only, so whatever the caller's variable held beforehand is not sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        void AddItems([In, MarshalAs(UnmanagedType.Interface)] LocalGroups newGrps, [Out, MarshalAs(UnmanagedType.Interface)] out LocalGroups pErrGrps);
        
        /// <summary>
        /// ID is a VARIANT, so the accepted key type is whatever the COM side matches against.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(7)]
        void ClearItem([In, MarshalAs(UnmanagedType.Struct)] object ID);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(8)]
        void ClearItems([In, MarshalAs(UnmanagedType.Interface)] LocalGroups newGroups, [Out, MarshalAs(UnmanagedType.Interface)] out LocalGroups pErrGrps);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)]
        void ClearAll([Out, MarshalAs(UnmanagedType.Interface)] out LocalGroups pErrGrps);
        
        /// <summary>
        /// The lookup returns a LocalGroups collection rather than one LocalGroup.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LocalGroups FindByPath([In, MarshalAs(UnmanagedType.BStr)] string Path);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(11)]
        void Refresh();
    }

    /// <summary>
    /// Only Update is declared, at DispId 0x11 (17).
    /// </summary>
    [ComImport, Guid("424292D3-A5F4-11D2-8557-00805FEDB6EB"), DefaultMember("Path"), TypeLibType((short)0x1040)]
    public interface IFnLocalRecord
    {
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Update();
    }

    /// <summary>
    /// Same shape as IFnLocalGroups, but add and clear start one DispId lower, and three finders
    /// are offered instead of one.
    /// </summary>
    [ComImport, TypeLibType((short)0x1040), Guid("424292D1-A5F4-11D2-8557-00805FEDB6EB")]
    public interface IFnLocalRecords : IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-4), TypeLibFunc((short)1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void AddItem([In, MarshalAs(UnmanagedType.Interface)] LocalRecord NewVal);
        
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void AddItems([In, MarshalAs(UnmanagedType.Interface)] LocalRecords NewVal, [Out, MarshalAs(UnmanagedType.Interface)] out LocalRecords pVal);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        void ClearItem([In, MarshalAs(UnmanagedType.Struct)] object ID);
        
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ClearItems([In, MarshalAs(UnmanagedType.Interface)] LocalRecords NewVal, [MarshalAs(UnmanagedType.Interface), Out] out LocalRecords pVal);
        
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ClearAll([MarshalAs(UnmanagedType.Interface), Out] out LocalRecords pVal);
        
        /// <summary>
        /// Both keys are VARIANTs and the result is a collection, so callers should handle any
        /// number of matches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LocalRecords FindByIds([In, MarshalAs(UnmanagedType.Struct)] object Library, [In, MarshalAs(UnmanagedType.Struct)] object DocumentID);
        
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LocalRecords FindByPath([MarshalAs(UnmanagedType.BStr), In] string Path);
        
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LocalRecords FindByUser([In, MarshalAs(UnmanagedType.Struct)] object User);
        
        /// <summary>
        /// Refresh sits at DispId 14 after FindByUser at 11, leaving 12 and 13 unused in this view.
        /// The vtable still places Refresh directly after FindByUser.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(14)]
        void Refresh();
    }

    [ComImport, Guid("1DF31D71-0BDB-11D3-88C9-00104BCAD342"), TypeLibType((short)0x1040)]
    public interface IFnMVSetDual : IEnumerable
    {
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Add([MarshalAs(UnmanagedType.Struct)] object varData);
        
        /// <summary>
        /// Option defaults to idmByValue at compile time, so Remove(x) uses that mode unless the
        /// caller passes another idmMultipleValueOptions value.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Remove([MarshalAs(UnmanagedType.Struct), In] object varVal, [In] idmMultipleValueOptions Option = idmMultipleValueOptions.idmByValue);
        
        /// <summary>
        /// Unlike the other enumerators here, this one carries no TypeLibFunc flag. That flag only
        /// affects type-library metadata, not how the call is made.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// It has the same members, DispIds and order as IFnLinkCommand but a different GUID. A COM
    /// object must be cast to whichever interface it reports, and the two managed types are not
    /// interchangeable.
    /// </summary>
    [TypeLibType((short)4160), ComImport, Guid("4E5FFE51-3A0B-11D3-9D14-00105AE788E7")]
    public interface IFnMakePermanentCommand : IFnCommand
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool OnSelect();
        
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool OnDeselect();
        
        /// <summary>
        /// As in IFnLinkCommand, the 0 default for hParentWnd is compiled into each caller that
        /// omits it.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([MarshalAs(UnmanagedType.Interface), In] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(0xd)]
        bool GetState([In] idmCommandState State);
    }

    [Guid("B103B99C-0BDA-11D3-88C9-00104BCAD342"), ComImport, TypeLibType((short)4176)]
    public interface IFnNeighborhoodDual : IFnGenericObject
    {
        /// <summary>
        /// The getter and setter are separate methods sharing DispId 4. The getter yields a
        /// Library, while the setter accepts any IDispatch object, a pairing one C# property cannot
        /// express.
        /// </summary>
        [SpecialName, DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Library get_DefaultLibrary();
        
        /// <summary>
        /// Because the parameter is plain object, the compiler does not check its type; whether the
        /// COM side accepts the value is only known when the call runs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), SpecialName, DispId(4)]
        void set_DefaultLibrary([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), SpecialName, DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Library get_NetworkLibrary();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), SpecialName, DispId(5)]
        void set_NetworkLibrary([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);
        
        /// <summary>
        /// pIUnk is marshaled as IUnknown, so any COM object can be passed. Label is an optional
        /// VARIANT, and the bool is the COM method's retval.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Add([In, MarshalAs(UnmanagedType.IUnknown)] object pIUnk, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Label);
        
        /// <summary>
        /// Takes the same IUnknown form as Add.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(11)]
        bool Remove([MarshalAs(UnmanagedType.IUnknown), In] object pIUnk);
        
        /// <summary>
        /// The libraries of the neighborhood, as an ObjectSet of Library.
        /// </summary>
        [DispId(1)]
        ObjectSet Libraries
        {
            // This getter is declared last, so its vtable slot follows Remove even though its
            // DispId is 1. No setter exists, so Libraries cannot be assigned through this
            // interface.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
