/*
 * Makes a COM network object creatable from .NET, and its one method, Refresh, forwards to the COM
 * side and returns a bool.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
    [Guid("5B43C883-8593-11D0-A365-0020AF6B2645")]
    [ClassInterface((short)0)]
    [TypeLibType((short)2)]
    [ComImport]
    public class FnEntireNetworkClass : IFnEntireNetworkDual, FnEntireNetwork
    {
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Refresh();
    }
}
