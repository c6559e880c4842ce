/*
 * Declares a creatable COM class for a recognizer plug-in, whose methods hand results back through
 * ref parameters rather than return values. The caller sets the variable before the call and reads
 * it afterwards, because each such value is marshaled in both directions. The Recognizer, Links
 * and Link arguments travel as IDispatch objects, so the plug-in sees them only through late
 * binding.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[Guid("255BB400-EEAB-11D2-999D-00805FCB0CE6")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class RecognizerPlugInClass : ILinkRecognizerPlugIn, RecognizerPlugIn
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetFilePath([In, MarshalAs(UnmanagedType.BStr)] string FilePath);
		
		/// <summary>
		/// IsSupported is passed by reference in and out, so the answer is written into the
		/// caller's variable and the method itself returns nothing.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsSupportedFileType([In, Out] ref bool IsSupported);
		
		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DetermineComponents([In, MarshalAs(UnmanagedType.IDispatch)] object Recognizer, [In, MarshalAs(UnmanagedType.IDispatch)] object Links);
		
		/// <summary>
		/// BehaviorID is an in/out BSTR; the caller's string is replaced with whatever the plug-in
		/// writes back.
		/// </summary>
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CompoundBehaviorID([In, Out, MarshalAs(UnmanagedType.BStr)] ref string BehaviorID);
		
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CanEditLink([In, MarshalAs(UnmanagedType.IDispatch)] object Link, [In, Out] ref bool CanEdit);
		
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ChangeLink([In, MarshalAs(UnmanagedType.IDispatch)] object Link, [In, Out, MarshalAs(UnmanagedType.BStr)] string NewPath, [In] bool bRelativePath);
		
		/// <summary>
		/// All three strings are filled in through in/out BSTR references, so callers pass
		/// variables and read them once the call returns.
		/// </summary>
		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetPlugInInfo([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Name, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Version, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string CompanyName);
	}
}
