/*
 * Declares a creatable COM class for remote print and fax, forwarding its extern methods to the
 * registered COM object. The print methods return an int result; the others look up, read and
 * store default server and printer names, optionally scoped by a library name. Preferences can be
 * saved, reloaded or edited in a dialog, whose exit code is returned.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[Guid("E01FDED3-344C-11D1-95D6-00A02457680B")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class RemotePrintFaxClass : IFnRemotePrinterDual, RemotePrintFax
	{
		/// <summary>
		/// FirstPage and LastPage are optional VARIANTs; when one is omitted, Type.Missing is
		/// passed, so COM sees that bound as absent.
		/// </summary>
		[DispId(22)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int PrintDocument([In, MarshalAs(UnmanagedType.Interface)] Document Document, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FirstPage, [In, Optional, MarshalAs(UnmanagedType.Struct)] object LastPage);
		
		/// <summary>
		/// The page-range arguments are VARIANTs, so an array of bounds can be passed alongside the
		/// ObjectSet of documents.
		/// </summary>
		[DispId(23)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int PrintDocuments([In, MarshalAs(UnmanagedType.Interface)] ObjectSet Documents, [In, Optional, MarshalAs(UnmanagedType.Struct)] object FirstPageArray, [In, Optional, MarshalAs(UnmanagedType.Struct)] object LastPageArray);
		
		[DispId(24)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void LoadSavedPreferences();
		
		[DispId(25)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SavePreferences();
		
		/// <summary>
		/// Without an argument the dialog is opened with the saved-preferences option; the caller
		/// gets back the dialog's exit code as idmDialogExit.
		/// </summary>
		[DispId(26)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern idmDialogExit ShowPreferencesDialog([In, Optional, DefaultParameterValue(idmRemotePrintDialogOption.idmRPrintDialogOptionUseSavedPreferences)] idmRemotePrintDialogOption DialogOption);
		
		[DispId(27)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int PrintDocumentWithUI([In, MarshalAs(UnmanagedType.Interface)] Document Document);
		
		[DispId(28)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int PrintDocumentsWithUI([In, MarshalAs(UnmanagedType.Interface)] ObjectSet Documents);
		
		/// <summary>
		/// The server names return as a VARIANT, so callers receive an object and must cast it to
		/// whatever type the COM side supplies.
		/// </summary>
		[DispId(29)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetPrintServerNames([In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string LibraryName);
		
		[DispId(30)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetPrintFaxNames([In, MarshalAs(UnmanagedType.BStr)] string PrintServerName);
		
		[DispId(31)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetDefaultPrintServerName([In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string LibraryName);
		
		/// <summary>
		/// LibraryName defaults to an empty string when omitted, so calls with and without it reach
		/// COM with the same two-argument shape.
		/// </summary>
		[DispId(32)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetDefaultPrintServerName([In, MarshalAs(UnmanagedType.BStr)] string PrintServerName, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string LibraryName);
		
		[DispId(33)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetDefaultPrintFaxName([In, MarshalAs(UnmanagedType.BStr)] string PrintServerName, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string LibraryName);
		
		/// <summary>
		/// Argument order is printer name, then server name, then optional library; swapping the
		/// first two strings would still compile, since both are plain BSTRs.
		/// </summary>
		[DispId(34)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetDefaultPrintFaxName([In, MarshalAs(UnmanagedType.BStr)] string PrintFaxName, [In, MarshalAs(UnmanagedType.BStr)] string PrintServerName, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string LibraryName);
	}
}
