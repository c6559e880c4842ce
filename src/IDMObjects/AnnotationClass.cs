/*
 * Wraps a creatable COM annotation object whose methods are extern calls the runtime forwards to
 * the native object. It also publishes a set of annotation class identifiers as string constants
 * so callers can name annotation kinds without literals.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("AA390B82-DFDF-11CF-A87A-00A0246922A5"), ComImport]
    public class AnnotationClass : IFnAnnoDual, Annotation
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern void Delete();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x1f)]
        public virtual extern bool GetState([In] idmAnnoState Option);
        /// <summary>
        /// _ShowPropertiesDialog is flagged hidden in the type library. ShowPropertiesDialog below
        /// takes an optional tab selector that defaults to idmTabSelectAll when the caller omits
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x20)]
        public virtual extern idmDialogExit _ShowPropertiesDialog();
        /// <summary>
        /// propID is marshaled as a VARIANT, so callers can pass whatever value type the native
        /// side accepts as a property identifier.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x21)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x22)]
        public virtual extern idmDialogExit ShowPropertiesDialog(idmTabSelect TabSelect = idmTabSelect.idmTabSelectAll);
    }

    /// <summary>
    /// The class is abstract and holds only constants, so it cannot be instantiated and serves
    /// purely as a holder of names. Each value is a brace-wrapped GUID string for one annotation
    /// class.
    /// </summary>
    public abstract class AnnotationClassConstants
    {
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassArrow = "{5CF11946-018F-11D0-A87A-00A0246922A5}";
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassCustom = "{A91E5DF1-6B7B-11D1-B6D7-00609705F027}";
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassHighlight = "{5CF11942-018F-11D0-A87A-00A0246922A5}";
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassPen = "{5CF11949-018F-11D0-A87A-00A0246922A5}";
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassProprietary = "{A91E5DF2-6B7B-11D1-B6D7-00609705F027}";
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassStamp = "{5CF1194C-018F-11D0-A87A-00A0246922A5}";
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassStickyNote = "{5CF11945-018F-11D0-A87A-00A0246922A5}";
        [MarshalAs(UnmanagedType.LPStr)]
        public const string idmAnnoClassText = "{5CF11941-018F-11D0-A87A-00A0246922A5}";
    }
}
