/*
 * Declares managed views of COM interfaces so .NET code can call COM objects for sending operation
 * data, cache prefetch, sessions, a skip command, style templates, tracked files, type checks,
 * versioning, link recognition, link lists and action peers. No interface has a managed body here.
 * Every member is InternalCall, so the runtime forwards each call to the wrapped COM object
 * through its vtable, while the DispId values serve late-bound IDispatch callers. The member order
 * inside each interface therefore fixes the vtable slots and has to match the COM type library
 * exactly. Reordering, inserting or removing a member silently calls the wrong method.
 */
namespace IDMObjects
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// TypeLibType 0x1050 combines the dispatchable, dual and hidden type flags, and the Guid is
    /// the interface ID the runtime passes to QueryInterface when casting a COM object to this
    /// type.
    /// </summary>
    [ComImport, TypeLibType(((short) 0x1050)), Guid("E25F7609-A4E8-11D2-8805-00805FCB9CF8")]
    public interface IFnSendOperationData : IFnOperationData
    {
        [DispId(1)]
        string Name {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        [DispId(2)]
        string Vendor {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        [DispId(3)]
        string Version {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Document is exchanged as a raw interface pointer in both directions, so the getter and
        /// setter carry the same DispId.
        /// </summary>
        [DispId(4)]
        Document Document {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
        /// <summary>
        /// Username through Body are VARIANTs (UnmanagedType.Struct), so any value the marshaller
        /// can turn into a VARIANT may be passed, and a null object goes over as VT_EMPTY.
        /// </summary>
        [DispId(10)]
        object Username {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
        [DispId(11)]
        object Password {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
        [DispId(12)]
        object To {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
        [DispId(13)]
        object CC {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
        [DispId(14)]
        object BlindCC {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
        [DispId(15)]
        object Subject {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
        /// <summary>
        /// 0x10 is decimal 16, continuing the 10–15 sequence used by the VARIANT properties above.
        /// </summary>
        [DispId(0x10)]
        object Body {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
    }

    /// <summary>
    /// DefaultMember names ObjectType as the member that late-bound callers reach when they use the
    /// object without naming a member.
    /// </summary>
    [ComImport, Guid("B103B99A-0BDA-11D3-88C9-00104BCAD342"), TypeLibType(((short) 0x1050)), DefaultMember("ObjectType")]
    public interface IFnServerCacheDual : IFnGenericObject
    {
        /// <summary>
        /// The first argument is marshalled as IDispatch, so any COM-visible object can be passed;
        /// the priority enum travels as its integer value.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void Prefetch([In, MarshalAs(UnmanagedType.IDispatch)] object ObjSetOfDocOrDoc, [In] idmPrefetchPriority Priority);
    }

    /// <summary>
    /// 0x1040 carries the dispatchable and dual flags without the hidden flag used by the 0x1050
    /// interfaces.
    /// </summary>
    [ComImport, TypeLibType(0x1040), Guid("1DF31D77-0BDB-11D3-88C9-00104BCAD342")]
    public interface IFnSessions
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void ClearAll();
    }

    [ComImport, Guid("BC8098D7-2D7A-11D2-BB36-006008161DBB"), TypeLibType(0x1040)]
    public interface IFnSkipCommand : IFnCommand
    {
        /// <summary>
        /// ExecuteFirst and ExecuteFinal both receive the parent Action as an interface pointer and
        /// return the integer result of the COM call unchanged.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnSelect();
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnDeselect();
        /// <summary>
        /// The parent window handle is passed as a 32-bit int with a default of 0, so callers that
        /// omit it send zero.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([In, MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        /// <summary>
        /// DispIds jump from 6 to 13, so the dispatch IDs follow the type library rather than the
        /// declaration position.
        /// </summary>
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmCommandState State);
    }

    [ComImport, TypeLibType(0x1040), Guid("F116020E-7E40-11D2-9E11-006008911CD3")]
    public interface IFnStyleTemplate : IFnGenericObject
    {
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        void Delete();
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        void Save();
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState(idmStyleTemplateState Option);
    }

    [ComImport, Guid("1DF31D78-0BDB-11D3-88C9-00104BCAD342"), TypeLibType(0x1040)]
    public interface IFnTrackedFile
    {
        /// <summary>
        /// The option enum is passed by value, and the result comes back as a Document interface
        /// pointer.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Document GetObject([In] idmTrackedFileGetOptions Option);
    }

    [ComImport, TypeLibType(0x1040), Guid("1DF31D79-0BDB-11D3-88C9-00104BCAD342")]
    public interface IFnTrackedFiles
    {
        /// <summary>
        /// Item, Remove and Add take VARIANT or IDispatch arguments, so the ID's type is decided by
        /// the caller and interpreted by the COM object.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TrackedFile Item([In, MarshalAs(UnmanagedType.Struct)] object ID);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Add([In, MarshalAs(UnmanagedType.IDispatch)] object Document, [In] idmTrackedFileStatus Action);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object ID);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void Empty();
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        void Refresh();
    }

    [ComImport, TypeLibType(((short) 0x1050)), Guid("BD3189A4-2694-11D0-B200-0020AF398F15")]
    public interface IFnTypeDescriptionDual
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        bool IsSupported([In] short iKind);
    }

    [ComImport, Guid("1DF31D7C-0BDB-11D3-88C9-00104BCAD342"), TypeLibType(0x1040)]
    public interface IFnVersionableDual : IFnGenericObject
    {
        /// <summary>
        /// When a C# caller omits an argument, the compiler inserts "" for each string with a
        /// DefaultParameterValue. For the Options object, which has none, it passes Missing.Value,
        /// which COM receives as a missing optional argument.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void Checkin([DefaultParameterValue(""), Optional, MarshalAs(UnmanagedType.BStr), In] string Directory, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string FileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Options);
        /// <summary>
        /// CheckoutPath is an out BSTR filled by the COM call. Because it comes before the optional
        /// parameters, it is always required.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void Checkout([MarshalAs(UnmanagedType.BStr)] out string CheckoutPath, [MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), Optional, In] string Directory, [DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), Optional, In] string FileName, [In, MarshalAs(UnmanagedType.Struct), Optional] object Options);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void Copy([MarshalAs(UnmanagedType.BStr)] out string CopyPath, [DefaultParameterValue(""), Optional, MarshalAs(UnmanagedType.BStr), In] string Directory, [In, MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), Optional] string FileName, [MarshalAs(UnmanagedType.Struct), Optional, In] object Options);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void CancelCheckout([Optional, In, MarshalAs(UnmanagedType.Struct)] object Options);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void CheckoutNoCopy();
        /// <summary>
        /// These enum and string defaults are copied into each call site at compile time, so
        /// changing them here affects only callers compiled afterwards.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        void IndexContent([In] idmIndex Options = idmIndex.idmIndexContent);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        void Archive([In] idmArchive Options = idmArchive.idmArchiveDispose);
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
        void MakePermanent([In] idmPermanent Options = idmPermanent.idmMakePermanent);
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        void ArchiveEx([MarshalAs(UnmanagedType.BStr), In] string DispName = "");
    }

    [ComImport, TypeLibType(0x1040), Guid("38725BD2-3218-11D2-990E-00805FCB0CE6")]
    public interface ILinkRecognizerPlugIn : IFnGenericObject
    {
        /// <summary>
        /// SetFilePath takes a BSTR path, and the other members pass COM objects as IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void SetFilePath([MarshalAs(UnmanagedType.BStr), In] string FilePath);
        /// <summary>
        /// The answer comes back through the ref bool rather than a return value, so the caller's
        /// variable is overwritten.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void IsSupportedFileType([In, Out] ref bool IsSupported);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void DetermineComponents([In, MarshalAs(UnmanagedType.IDispatch)] object Recognizer, [MarshalAs(UnmanagedType.IDispatch), In] object Links);
        /// <summary>
        /// BehaviorID is passed by ref, so its value is marshalled both into and out of the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void CompoundBehaviorID([In, Out, MarshalAs(UnmanagedType.BStr)] ref string BehaviorID);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void CanEditLink([MarshalAs(UnmanagedType.IDispatch), In] object Link, [In, Out] ref bool CanEdit);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        void ChangeLink([In, MarshalAs(UnmanagedType.IDispatch)] object Link, [MarshalAs(UnmanagedType.BStr), In, Out] string NewPath, [In] bool bRelativePath);
        /// <summary>
        /// Name, Version and CompanyName are each passed by ref as BSTRs and replaced with whatever
        /// strings the COM object writes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void GetPlugInInfo([MarshalAs(UnmanagedType.BStr), In, Out] ref string Name, [Out, MarshalAs(UnmanagedType.BStr), In] ref string Version, [MarshalAs(UnmanagedType.BStr), Out, In] ref string CompanyName);
    }

    [ComImport, TypeLibType(0x1040), Guid("C2482D6E-3D01-11D2-991F-00805FCB0CE6")]
    public interface ILinks : IFnGenericObject, IEnumerable
    {
        /// <summary>
        /// Move, Remove and Add work with integer positions, and Add returns an int from the COM
        /// call.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Move([In] int FromIndex, [In] int ToIndex);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        int Add([In, MarshalAs(UnmanagedType.Interface)] Link pLink);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        bool GetState([In] idmLinksStateSelector Option);
        /// <summary>
        /// Find takes any object as a raw IUnknown pointer and returns an int result.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        int Find([In, MarshalAs(UnmanagedType.IUnknown)] object pObj);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM and TypeLibFunc 1 marks it restricted. The
        /// custom marshaller wraps the returned IEnumVARIANT as an IEnumerator, so foreach works
        /// over the links. The new modifier hides IEnumerable.GetEnumerator so this COM slot is the
        /// one that gets called.
        /// </summary>
        [TypeLibFunc((short) 1), DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    [ComImport, TypeLibType(((short) 0x1050)), Guid("144AD4D1-C461-11D3-9E2B-00105AE788E7")]
    public interface IPeerInfo : IFnGenericObject
    {
        /// <summary>
        /// Peer is exchanged as an Action interface pointer. PeerRelation stores how that peer
        /// relates as an enum value.
        /// </summary>
        [DispId(1)]
        Action Peer {
            [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            [param: MarshalAs(UnmanagedType.Interface), In]
            set;
        }
        [DispId(2)]
        idmActionPeer PeerRelation {
            [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            [param: In]
            set;
        }
        /// <summary>
        /// TypeLibFunc 0x40 hides RawPeer from type-library browsers. It is exposed as a plain
        /// IUnknown, so callers must cast it to a concrete interface themselves.
        /// </summary>
        [DispId(3)]
        object RawPeer {
            [TypeLibFunc((short) 0x40), DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            [TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            [param: MarshalAs(UnmanagedType.IUnknown), In]
            set;
        }
    }
}
