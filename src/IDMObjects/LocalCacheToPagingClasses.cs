#pragma warning disable CS1591

namespace IDMObjects
{
    /// <summary>
    /// TypeLibType 2 is the FCanCreate flag, and ClassInterface 0 is ClassInterfaceType.None, so
    /// COM clients reach the object only through the interfaces it lists. DefaultMember names
    /// ObjectType as the member that reflection and late-bound callers invoke when they give no
    /// member name.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("D73BD459-B813-11D0-A159-006097090161")]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Reflection.DefaultMember("ObjectType")]
    public class LocalCacheClass : IFnLocalCacheDual, LocalCache
    {
        /// <summary>
        /// Returns a VARIANT, and the candidate and clear methods below each take a VARIANT Session
        /// as their first argument. The DispIds are the numbers IDispatch callers invoke members
        /// by, so they must keep matching the COM object's own.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(11)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual object CreatePrefetchSession();
        /// <summary>
        /// TypeLibFunc 64 is FHidden, which hides the member from type-library browsers but not
        /// from callers. Unlike the visible AddPrefetchCandidate, its two optional trailing
        /// VARIANTs are AlternateServerCache and PrefetchToServerCache; FirstPage and LastPage are
        /// plain 32-bit ints.
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFunc((short)64)]
        [global::System.Runtime.InteropServices.DispId(12)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void _AddPrefetchCandidate([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Session, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Document, [global::System.Runtime.InteropServices.In] int FirstPage, [global::System.Runtime.InteropServices.In] int LastPage, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object AlternateServerCache, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object PrefetchToServerCache);
        /// <summary>
        /// Hidden counterpart of AddPrefetchCandidates; ObjSetOfDocOrDoc goes over as an IDispatch
        /// pointer. From C# the Optional object parameters may be left out, in which case
        /// Type.Missing is passed and the COM side receives a missing-argument VARIANT.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(13)]
        [global::System.Runtime.InteropServices.TypeLibFunc((short)64)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void _AddPrefetchCandidates([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Session, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object ObjSetOfDocOrDoc, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object AlternateServerCache, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object PrefetchToServerCache);
        /// <summary>
        /// Takes only the Session VARIANT, whereas LocalCacheExClass.ClearPrefetchCandidates takes
        /// no arguments at all.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(14)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearPrefetchCandidates([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object Session);
        /// <summary>
        /// Hidden (TypeLibFunc 64). None of the five leading VARIANTs is Optional, so every one
        /// must be supplied, followed by Page and PageCount as ints.
        /// LocalCacheExClass.MarkRetrieved has the same shape, with a vaCatalog argument where this
        /// one has Library.
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFunc((short)64)]
        [global::System.Runtime.InteropServices.DispId(15)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void MarkRetrieved([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SystemType, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Library, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object AlternateServerCache, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object LogonId, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object DocumentID, [global::System.Runtime.InteropServices.In] int Page, [global::System.Runtime.InteropServices.In] int PageCount);
        /// <summary>
        /// No arguments and no result; whatever it resets is held by the COM object, since this
        /// class has no fields.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(16)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ResetProperties();
        /// <summary>
        /// Visible form with three Optional trailing VARIANTs: AlternateServerCache,
        /// ServerPrefetchOptions and ServerCacheOptions. A C# call such as
        /// AddPrefetchCandidate(session, doc, 1, 5) leaves out all three and sends Type.Missing for
        /// each.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(17)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddPrefetchCandidate([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object Session, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] [global::System.Runtime.InteropServices.In] object Document, [global::System.Runtime.InteropServices.In] int FirstPage, [global::System.Runtime.InteropServices.In] int LastPage, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object AlternateServerCache, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerPrefetchOptions, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerCacheOptions);
        /// <summary>
        /// Takes the same optional trailing arguments as AddPrefetchCandidate, but accepts
        /// ObjSetOfDocOrDoc in place of one document with a page range, so no FirstPage or LastPage
        /// is passed.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(18)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddPrefetchCandidates([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object Session, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] [global::System.Runtime.InteropServices.In] object ObjSetOfDocOrDoc, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object AlternateServerCache, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerPrefetchOptions, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerCacheOptions);
    }

    /// <summary>
    /// Follows the same creation and interface rules as LocalCacheClass but has its own class GUID
    /// and no DefaultMember. Its methods take no Session argument and use DispIds 2 to 5.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("2D5C4BDE-1D17-11D3-8018-00C04F5585FF")]
    [global::System.Runtime.InteropServices.ComImport]
    public class LocalCacheExClass : IFnLocalCacheEx, LocalCacheEx
    {
        /// <summary>
        /// Takes no arguments, unlike LocalCacheClass.ClearPrefetchCandidates, which is given a
        /// Session VARIANT.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearPrefetchCandidates();
        /// <summary>
        /// Hidden (TypeLibFunc 64). Takes five required VARIANTs, then lPage and lPageCount as
        /// ints. The call goes through the interface by position, so the argument order must match
        /// the COM signature exactly.
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFunc((short)64)]
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void MarkRetrieved([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vaSystemType, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vaCatalog, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vaAlternateServerCache, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vaLogonId, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vaDocumentID, [global::System.Runtime.InteropServices.In] int lPage, [global::System.Runtime.InteropServices.In] int lPageCount);
        /// <summary>
        /// Starts directly with the IDispatch Document, with no session, followed by the int page
        /// range and the same three Optional VARIANTs as LocalCacheClass.AddPrefetchCandidate.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddPrefetchCandidate([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] [global::System.Runtime.InteropServices.In] object Document, [global::System.Runtime.InteropServices.In] int FirstPage, [global::System.Runtime.InteropServices.In] int LastPage, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object AlternateServerCache, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerPrefetchOptions, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerCacheOptions);
        /// <summary>
        /// Takes ObjSetOfDocOrDoc as IDispatch followed by the same three Optional VARIANTs; any
        /// that are left out reach the COM object as missing-argument VARIANTs.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddPrefetchCandidates([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] [global::System.Runtime.InteropServices.In] object ObjSetOfDocOrDoc, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object AlternateServerCache, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerPrefetchOptions, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object ServerCacheOptions);
    }

    /// <summary>
    /// COM collection class created and exposed under the same FCanCreate and no-class-interface
    /// rules as the others. Implementing IEnumerable lets foreach walk the groups through the
    /// GetEnumerator below.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("6388E23D-4B81-11D3-8608-00805FEDB6EB")]
    [global::System.Runtime.InteropServices.ComImport]
    public class LocalGroupsClass : IFnLocalGroups, LocalGroups, global::System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM, the id COM collections use for their enumerator, and
        /// TypeLibFunc 1 is FRestricted. The custom marshaler wraps the COM IEnumVARIANT in a
        /// managed IEnumerator, so each item arrives typed as object and callers cast it.
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFunc((short)1)]
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual global::System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Adds one group passed as a LocalGroup interface pointer. It returns nothing, so a failed
        /// HRESULT from the COM object surfaces as an exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddItem([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] LocalGroup newGrp);
        /// <summary>
        /// Adds a whole LocalGroups collection and hands back a second LocalGroups through the out
        /// parameter pErrGrps, which is the call's only result.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(6)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddItems([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] LocalGroups newGrps, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] out LocalGroups pErrGrps);
        /// <summary>
        /// Removes by an ID passed as a VARIANT, so the ID types that are accepted are decided by
        /// the COM object, not by this signature.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(7)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearItem([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object ID);
        /// <summary>
        /// Bulk removal: takes a LocalGroups collection named newGroups and, like AddItems, returns
        /// a LocalGroups through pErrGrps.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(8)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearItems([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] [global::System.Runtime.InteropServices.In] LocalGroups newGroups, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] out LocalGroups pErrGrps);
        /// <summary>
        /// Takes no input; its only result is the LocalGroups returned through pErrGrps.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(9)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearAll([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] out LocalGroups pErrGrps);
        /// <summary>
        /// Matches on a path string marshaled as a BSTR and returns a LocalGroups collection rather
        /// than a single LocalGroup.
        /// </summary>
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.InteropServices.DispId(10)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual LocalGroups FindByPath([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.In] string Path);
        /// <summary>
        /// Parameterless and void; it acts on state held by the COM object, because this class has
        /// no fields.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(11)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Refresh();
    }

    /// <summary>
    /// COM record class with DefaultMember set to Path, so reflection and late-bound calls that
    /// give no member name resolve to Path.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("424292D4-A5F4-11D2-8557-00805FEDB6EB")]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Reflection.DefaultMember("Path")]
    public class LocalRecordClass : IFnLocalRecord, LocalRecord
    {
        /// <summary>
        /// Parameterless and void; IDispatch callers invoke it by DispId 17.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(17)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Update();
    }

    /// <summary>
    /// Collection of LocalRecord items following the same enumerate, add, clear and find pattern as
    /// LocalGroupsClass, with extra lookups by ids and by user.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("424292D2-A5F4-11D2-8557-00805FEDB6EB")]
    [global::System.Runtime.InteropServices.ComImport]
    public class LocalRecordsClass : IFnLocalRecords, LocalRecords, global::System.Collections.IEnumerable
    {
        /// <summary>
        /// Restricted DISPID_NEWENUM enumerator, like LocalGroupsClass.GetEnumerator; items arrive
        /// typed as object.
        /// </summary>
        [global::System.Runtime.InteropServices.TypeLibFunc((short)1)]
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual global::System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Adds a single LocalRecord interface pointer named NewVal.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddItem([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] [global::System.Runtime.InteropServices.In] LocalRecord NewVal);
        /// <summary>
        /// Bulk add: the input and the out parameter pVal are both LocalRecords, and pVal is the
        /// call's only result.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddItems([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] [global::System.Runtime.InteropServices.In] LocalRecords NewVal, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] out LocalRecords pVal);
        /// <summary>
        /// Removes one record by a VARIANT ID, with the same shape as LocalGroupsClass.ClearItem.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(6)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearItem([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object ID);
        /// <summary>
        /// Takes a LocalRecords collection and returns another through pVal. The DispIds here
        /// differ from those of the same-named LocalGroupsClass members (AddItem is 4 here and 5
        /// there), so late-bound code must not reuse ids across the two classes.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(7)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearItems([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] [global::System.Runtime.InteropServices.In] LocalRecords NewVal, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] out LocalRecords pVal);
        /// <summary>
        /// Clears without any input and returns a LocalRecords through pVal.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(8)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ClearAll([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] out LocalRecords pVal);
        /// <summary>
        /// Looks up by two VARIANTs, Library then DocumentID, and returns a LocalRecords
        /// collection. Both are typed object, so swapping the two arguments still compiles.
        /// </summary>
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.InteropServices.DispId(9)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual LocalRecords FindByIds([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object Library, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object DocumentID);
        /// <summary>
        /// Path goes over as a BSTR, and the result is a collection, as with
        /// LocalGroupsClass.FindByPath.
        /// </summary>
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.InteropServices.DispId(10)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual LocalRecords FindByPath([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.InteropServices.In] string Path);
        /// <summary>
        /// User is a VARIANT, so the forms it can take are set by the COM object; the result is a
        /// LocalRecords collection.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(11)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual LocalRecords FindByUser([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object User);
        /// <summary>
        /// Parameterless and void like LocalGroupsClass.Refresh, but under DispId 14 rather than
        /// 11.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(14)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Refresh();
    }

    /// <summary>
    /// COM value set; implementing IEnumerable gives foreach over its values through GetEnumerator.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("8632116F-400E-11D1-9854-00805FCB0CE6")]
    [global::System.Runtime.InteropServices.ComImport]
    public class MultipleValuesClass : IFnMVSetDual, MultipleValues, global::System.Collections.IEnumerable
    {
        /// <summary>
        /// Adds one value as a VARIANT. Unlike most parameters here it carries no In attribute, but
        /// as a by-value object it is still marshaled only into the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Add([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object varData);
        /// <summary>
        /// Removes by varVal. Option defaults to idmMultipleValueOptions.idmByValue, so Remove(x)
        /// sends that value, and any other member of that enum must be passed explicitly.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Remove([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object varVal, [global::System.Runtime.InteropServices.In] idmMultipleValueOptions Option = idmMultipleValueOptions.idmByValue);
        /// <summary>
        /// Enumerator under DISPID_NEWENUM. Unlike the LocalGroups and LocalRecords versions it has
        /// no TypeLibFunc flag, so it is not marked restricted.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual global::System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// COM class with no IEnumerable; its libraries are reached through the Libraries property and
    /// the default and network library accessors.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("5B43C882-8593-11D0-A365-0020AF6B2645")]
    [global::System.Runtime.InteropServices.ComImport]
    public class NeighborhoodClass : IFnNeighborhoodDual, Neighborhood
    {
        /// <summary>
        /// Getter for DefaultLibrary. SpecialName marks it as a property accessor, and it shares
        /// DispId 4 with the setter below, as COM property get and put do. It returns the typed
        /// Library interface.
        /// </summary>
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.SpecialName]
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual Library get_DefaultLibrary();
        /// <summary>
        /// Setter paired with get_DefaultLibrary under DispId 4. It takes any object marshaled as
        /// IDispatch rather than a Library, so the compiler does not check that the argument is a
        /// Library.
        /// </summary>
        [global::System.Runtime.CompilerServices.SpecialName]
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void set_DefaultLibrary([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] [global::System.Runtime.InteropServices.In] object ppVal);
        /// <summary>
        /// Getter for NetworkLibrary under DispId 5; it returns the Library interface.
        /// </summary>
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.SpecialName]
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual Library get_NetworkLibrary();
        /// <summary>
        /// Setter for NetworkLibrary, typed object and sent as IDispatch, so as with
        /// set_DefaultLibrary the compiler accepts any object here.
        /// </summary>
        [global::System.Runtime.CompilerServices.SpecialName]
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void set_NetworkLibrary([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] [global::System.Runtime.InteropServices.In] object ppVal);
        /// <summary>
        /// Takes any COM object as IUnknown plus an Optional Label VARIANT, and returns a bool
        /// whose meaning is decided by the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(10)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual bool Add([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] [global::System.Runtime.InteropServices.In] object pIUnk, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.In] object Label);
        /// <summary>
        /// Takes the object as IUnknown, as Add does, and also returns a bool.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(11)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual bool Remove([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] [global::System.Runtime.InteropServices.In] object pIUnk);
        /// <summary>
        /// Read-only ObjectSet of Library, one per library the neighborhood knows.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        public extern virtual ObjectSet Libraries
        {
            // The getter body is supplied by the runtime (InternalCall with
            // MethodCodeType.Runtime) and returns the ObjectSet as a COM interface pointer; there
            // is no setter.
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.InteropServices.DispId(1)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
        }
    }

    /// <summary>
    /// General COM collection of IDispatch items that foreach can enumerate and the default indexer
    /// below can index.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("575A8465-BD35-11CF-8185-444553540000")]
    [global::System.Runtime.InteropServices.ComImport]
    public class ObjectSetClass : IFnObjSetDual, ObjectSet, global::System.Collections.IEnumerable
    {
        /// <summary>
        /// DISPID_NEWENUM enumerator with no restricted flag, wrapped into an IEnumerator by the
        /// custom marshaler.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual global::System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Item goes over as IDispatch, and before and after are Optional VARIANTs. A C# call
        /// Add(x) sends Type.Missing for both, so the COM object decides where the item lands.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Add([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Item, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] object before, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.Optional] object after);
        /// <summary>
        /// Index is a VARIANT with no In attribute; as a by-value parameter it is still passed only
        /// into the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Remove([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        /// <summary>
        /// The default member (DispId 0). Positions count from 1 to Count.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0)]
        public extern virtual object this[[global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index]
        {
            // Items come back as IDispatch interface pointers typed object here, so callers cast
            // them to the interface they expect.
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            [global::System.Runtime.InteropServices.DispId(0)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
        }
        /// <summary>
        /// Read-only; there is only a getter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        public extern virtual int Count
        {
            // Getter supplied by the runtime under DispId 1. For Count 3 the indexer's positions
            // are 1, 2 and 3, so a loop from 0 to 2 asks for position 0 and never reaches the last
            // item.
            [global::System.Runtime.InteropServices.DispId(1)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = global::System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            get;
        }
    }

    /// <summary>
    /// COM pager class with Size as its DefaultMember; both of its methods take a start-key VARIANT
    /// and a paging option.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("DA09B122-4103-11D1-9854-00805FCB0CE6")]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Reflection.DefaultMember("Size")]
    public class PagingClass : IFnPagingDual, Paging
    {
        /// <summary>
        /// startKey is a VARIANT. lOptions defaults to idmPagingOptions.idmForward, so
        /// NextPage(key) sends that value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void NextPage([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object startKey, [global::System.Runtime.InteropServices.In] idmPagingOptions lOptions = idmPagingOptions.idmForward);
        /// <summary>
        /// Takes the same parameters as NextPage, and lOptions again defaults to idmForward, so
        /// PrevPage(key) sends idmForward; any other option must be passed explicitly.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void PrevPage([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] [global::System.Runtime.InteropServices.In] object startKey, [global::System.Runtime.InteropServices.In] idmPagingOptions lOptions = idmPagingOptions.idmForward);
    }
}
