/*
 * Declares the COM interface for a compound object. It covers getting a cached file, launching,
 * printing, refreshing and saving, checking out or copying to a path, permissions and extended
 * properties, indexing, archiving, and walking child links. Several calls return a bool and hand
 * back an ObjectSet through an out parameter, and the enum parameters default to the values named
 * in their attributes.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The interface is dual and dispatchable, and the member order sets the vtable, so it must not
    /// change.
    /// </summary>
    [Guid("548CDFF2-A919-11D3-8927-00104BCAD342"), ComImport, TypeLibType(0x1040)]
    public interface IFnCompound : IFnGenericObject
    {
        /// <summary>
        /// TypeLibFunc(0x40) hides _Delete from type-library browsers; Delete at DispId 0x17 takes
        /// the same Options and ObjectSet plus a WithUI flag.
        /// </summary>
        [DispId(1), TypeLibFunc(0x40), MethodImpl(MethodImplOptions.InternalCall)]
        bool _Delete([In, Optional, DefaultParameterValue(idmCDDeleteOptions.idmCDDeleteChildren)] idmCDDeleteOptions Options, [MarshalAs(UnmanagedType.Interface), Optional, DefaultParameterValue(null)] out ObjectSet ppVal);
        /// <summary>
        /// Options is a VARIANT that defaults to 0 when it is omitted.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        bool CancelCheckout([Optional, In, MarshalAs(UnmanagedType.Struct), DefaultParameterValue(0)] object Options, [Optional, MarshalAs(UnmanagedType.Interface), DefaultParameterValue(null)] out ObjectSet ppVal);
        /// <summary>
        /// The result comes back as a BSTR marshaled to a string, and idmCDGetChildren is passed
        /// when no option is given.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        string GetCachedFile([In] idmCDGetOptions Options = idmCDGetOptions.idmCDGetChildren);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void Launch([In] idmCDLaunchOptions LaunchOption = idmCDLaunchOptions.idmCDLaunchIDMViewer);
        /// <summary>
        /// PageRange is an optional VARIANT with no default, so omitting it sends the
        /// missing-argument value.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void DoPrint([In, Optional, DefaultParameterValue(idmCDPrinterType.idmCDPrintNative)] idmCDPrinterType PrinterType, [Optional, In, MarshalAs(UnmanagedType.Struct)] object PageRange);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void Refresh([In] idmCDRefreshOptions Option = idmCDRefreshOptions.idmCDRefreshAll);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        void Save();
        /// <summary>
        /// Send is also hidden by TypeLibFunc(0x40); its seven mail fields are optional VARIANTs,
        /// and Options defaults to idmCDSendNoUI.
        /// </summary>
        [DispId(8), TypeLibFunc(0x40), MethodImpl(MethodImplOptions.InternalCall)]
        void Send([In, Optional, MarshalAs(UnmanagedType.Struct)] object Username, [MarshalAs(UnmanagedType.Struct), In, Optional] object Password, [MarshalAs(UnmanagedType.Struct), Optional, In] object To, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CC, [Optional, In, MarshalAs(UnmanagedType.Struct)] object BlindCC, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Subject, [MarshalAs(UnmanagedType.Struct), Optional, In] object Body, [In] idmCDSendOptions Options = idmCDSendOptions.idmCDSendNoUI);
        /// <summary>
        /// Checkout returns a bool and writes the resulting path to pCheckoutPath; Directory and
        /// FileName are optional BSTRs, and Options is a VARIANT that defaults to 0.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        bool Checkout([MarshalAs(UnmanagedType.BStr)] out string pCheckoutPath, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string Directory, [Optional, In, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string FileName, [MarshalAs(UnmanagedType.Struct), In, Optional, DefaultParameterValue(0)] object Options, [Optional, DefaultParameterValue(null), MarshalAs(UnmanagedType.Interface)] out ObjectSet ppVal);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        bool CheckoutNoCopy([MarshalAs(UnmanagedType.Struct), Optional, In, DefaultParameterValue(0)] object Options, [Optional, DefaultParameterValue(null), MarshalAs(UnmanagedType.Interface)] out ObjectSet ppVal);
        /// <summary>
        /// Copy shares Checkout's parameter list and returns its path through pCopyPath instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        bool Copy([MarshalAs(UnmanagedType.BStr)] out string pCopyPath, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Directory, [In, MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), Optional] string FileName, [DefaultParameterValue(0), MarshalAs(UnmanagedType.Struct), In, Optional] object Options, [Optional, MarshalAs(UnmanagedType.Interface), DefaultParameterValue(null)] out ObjectSet ppVal);
        /// <summary>
        /// IndexContent, Archive and MakePermanent each take an option enum plus WithUI defaulting
        /// to true, whereas Delete defaults WithUI to false.
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        void IndexContent([In] idmCDIndex Options = idmCDIndex.idmCDIndexContent, [In] bool WithUI = true);
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        void Archive([In] idmCDArchive Options = idmCDArchive.idmCDArchiveDispose, [In] bool WithUI = true);
        /// <summary>
        /// propID and Value are VARIANTs, and here the ObjectSet out parameter is not optional, as
        /// in the two permission methods.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
        bool SetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID, [In, MarshalAs(UnmanagedType.Struct)] object Value, [MarshalAs(UnmanagedType.Interface)] out ObjectSet ppVal);
        /// <summary>
        /// Grantee is passed as IDispatch, and Access is a plain int that the COM object
        /// interprets.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        bool AddPermission([In, MarshalAs(UnmanagedType.IDispatch)] object Grantee, [In] int Access, [MarshalAs(UnmanagedType.Interface)] out ObjectSet ppVal);
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        bool RemovePermission([In, MarshalAs(UnmanagedType.IDispatch)] object Grantee, [MarshalAs(UnmanagedType.Interface)] out ObjectSet ppVal);
        /// <summary>
        /// Depth has no default, Option defaults to idmCDGetChildrenNoDuplicateDocs, and the
        /// children come back as a Links collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)][return: MarshalAs(UnmanagedType.Interface)]
        Links GetChildren([In] int Depth, [In] idmCDGetChildrenStopRule Option = idmCDGetChildrenStopRule.idmCDGetChildrenNoDuplicateDocs);
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        void MakePermanent([In] idmCDPermanent Options = idmCDPermanent.idmCDMakePermanent, [In] bool WithUI = true);
        /// <summary>
        /// WithUI comes last, after the out ObjectSet, and defaults to false.
        /// </summary>
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
        bool Delete([In, Optional, DefaultParameterValue(idmCDDeleteOptions.idmCDDeleteChildren)] idmCDDeleteOptions Options, [MarshalAs(UnmanagedType.Interface), Optional, DefaultParameterValue(null)] out ObjectSet ppVal, [In] bool WithUI = false);
    }
}
