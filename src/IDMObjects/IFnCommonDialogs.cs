/*
 * Drives COM selection dialogs that return the chosen folder, document or property as an IDispatch
 * object, together with an idmOperation result through out parameters. LookIn is exposed as a
 * get/set pair on one DispId, and the properties-dialog edit mode is set and read per idmTabSelect
 * value.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(0x1040), Guid("1DF31D74-0BDB-11D3-88C9-00104BCAD342")]
    public interface IFnCommonDialogs
    {
        /// <summary>
        /// With SpecialName, get_LookIn and set_LookIn act as the two accessors of the DispId 6
        /// property; the getter returns a GenericObject while the setter accepts any IDispatch
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(6)][return: MarshalAs(UnmanagedType.Interface)]
        GenericObject get_LookIn();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void set_LookIn([In, MarshalAs(UnmanagedType.IDispatch)] object pVal);
        /// <summary>
        /// Options defaults to 1 when omitted, Title is passed in and may be written back by the
        /// call, and Class comes back as a VARIANT.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        void SelectFolder([MarshalAs(UnmanagedType.IDispatch)] out object SelectedObject, out idmOperation Operation, [DefaultParameterValue(1), In, Optional, MarshalAs(UnmanagedType.Struct)] object Options, [In, MarshalAs(UnmanagedType.Struct), Out, Optional] ref object Title, [MarshalAs(UnmanagedType.Struct), Optional] out object Class);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        void SelectDocument([MarshalAs(UnmanagedType.IDispatch)] out object SelectedObject, out idmOperation Operation);
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        void SelectProperty([MarshalAs(UnmanagedType.IDispatch), In] ref object FromObject, [MarshalAs(UnmanagedType.IDispatch)] out object SelectedProperty, out idmOperation Operation);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        void SelectDocumentByID([MarshalAs(UnmanagedType.IDispatch)] out object SelectedObject, out idmOperation Operation);
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
        void SetPropertiesDialogEditMode([In] idmTabSelect TabsSelections, [In] bool Val);
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetPropertiesDialogEditMode([In] idmTabSelect tab);
    }
}
