/*
 * Declares a dual COM callback interface with two calls, made before and after recognition of a
 * file. Each call receives the file path as a BSTR.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("71C7C421-768A-11D3-84DA-00105AE788C5"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IFnRecognizerCallback : IFnGenericObject
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeRecognition([In, MarshalAs(UnmanagedType.BStr)] string FilePath);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void AfterRecognition([MarshalAs(UnmanagedType.BStr), In] string FilePath);
    }
}
