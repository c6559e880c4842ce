/*
 * Wraps a creatable COM recognizer that creates Link objects, tests whether they can be edited and
 * repoints them, with each call going to the native object.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("CB1F3270-1CCF-11D2-9900-00805FCB0CE6"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CDRecognizerClass : IFnCDRecognizer, CDRecognizer
    {
        /// <summary>
        /// These methods carry no In attributes and rely on default marshaling direction. NewPath
        /// is sent as a BSTR, with the RelativePath flag passed beside it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void ChangeLink([MarshalAs(UnmanagedType.Interface)] Link ppTarget, [MarshalAs(UnmanagedType.BStr)] string NewPath, bool RelativePath);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern bool CanEditLink([MarshalAs(UnmanagedType.Interface)] Link ppLink);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern bool IsFileTypeSupported();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(7)]
        public virtual extern Link CreateLink();
    }
}
