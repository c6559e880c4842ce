/*
 * Declares the dual COM interface for remote printing. It covers printing one document or a set of
 * them, with or without UI, and loading, saving and editing print preferences. It also reads and
 * sets print server and print/fax names. Fax names are read per print server, and the default
 * server and default fax name can each be scoped by an optional library name.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("548CDFF9-A919-11D3-8927-00104BCAD342"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IFnRemotePrinterDual : IFnGenericObject
    {
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        int PrintDocument([In, MarshalAs(UnmanagedType.Interface)] Document Document, [In, MarshalAs(UnmanagedType.Struct), Optional] object FirstPage, [Optional, MarshalAs(UnmanagedType.Struct), In] object LastPage);
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
        int PrintDocuments([MarshalAs(UnmanagedType.Interface), In] ObjectSet Documents, [Optional, MarshalAs(UnmanagedType.Struct), In] object FirstPageArray, [Optional, MarshalAs(UnmanagedType.Struct), In] object LastPageArray);
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)]
        void LoadSavedPreferences();
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
        void SavePreferences();
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)]
        idmDialogExit ShowPreferencesDialog([In] idmRemotePrintDialogOption DialogOption = idmRemotePrintDialogOption.idmRPrintDialogOptionUseSavedPreferences);
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)]
        int PrintDocumentWithUI([MarshalAs(UnmanagedType.Interface), In] Document Document);
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)]
        int PrintDocumentsWithUI([MarshalAs(UnmanagedType.Interface), In] ObjectSet Documents);
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        object GetPrintServerNames([Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string LibraryName);
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        object GetPrintFaxNames([MarshalAs(UnmanagedType.BStr), In] string PrintServerName);
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        string GetDefaultPrintServerName([MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string LibraryName);
        /// <summary>
        /// PrintServerName is required and LibraryName defaults to an empty string.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)]
        void SetDefaultPrintServerName([MarshalAs(UnmanagedType.BStr), In] string PrintServerName, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string LibraryName);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)]
        string GetDefaultPrintFaxName([MarshalAs(UnmanagedType.BStr), In] string PrintServerName, [Optional, MarshalAs(UnmanagedType.BStr), In, DefaultParameterValue("")] string LibraryName);
        [DispId(0x22), MethodImpl(MethodImplOptions.InternalCall)]
        void SetDefaultPrintFaxName([MarshalAs(UnmanagedType.BStr), In] string PrintFaxName, [MarshalAs(UnmanagedType.BStr), In] string PrintServerName, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string LibraryName);
    }
}
