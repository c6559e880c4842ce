/*
 * Wraps a COM floating-point number object whose methods act on the instance they are called on.
 * The arithmetic, sign and rounding methods return nothing, so the caller gets no new number back
 * and any effect stays on this COM object. The comparisons take another number and return a bool,
 * and Format produces a string from the string passed in.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
    [Guid("867EE822-368D-11D1-B2E8-00600839B329")]
    [ClassInterface((short)0)]
    [TypeLibType((short)2)]
    [ComImport]
    public class FnFPNumberClass : IFnFPNumberDual, FnFPNumber
    {
        /// <summary>
        /// The other operand is passed as an IDispatch object, and the same holds for Divide,
        /// Multiply, Subtract and every comparison method.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Divide([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Multiply([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Subtract([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void Abs();

        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Trunc();

        /// <summary>
        /// Round takes a short count, while RoundDisplay and Trunc take no arguments.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Round([In] short nVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void RoundDisplay();

        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetUndefined();

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Neg();

        /// <summary>
        /// Gtr, GEq, Lss, LEq, Eql and NEq each compare this number with the one passed in and
        /// return the answer as a bool.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Gtr([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GEq([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Lss([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool LEq([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Eql([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern bool NEq([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        /// <summary>
        /// Both Val and the result cross as BSTR strings.
        /// </summary>
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Format([In, MarshalAs(UnmanagedType.BStr)] string Val);
    }
}
