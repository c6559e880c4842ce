/*
 * Runtime-callable wrappers for three small COM classes and their interfaces: a class description
 * with a name and property descriptions, a user with a name, and a choice with a display value and
 * an id. Each class is ComImport with no generated class interface, and the runtime supplies its
 * extern getters by forwarding them to the COM object. Each class implements both its own
 * interface and the coclass interface built on it, so one getter satisfies both.
 */
namespace IDMObjects {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// A document or folder class of a library, as Library.FilterClassDescriptions lists them.
    /// </summary>
    [ComImport()]
    [Guid("2826ABE0-78FF-56B6-90F2-D1B2AC20DD10")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class ClassDescriptionClass : IFnClassDescriptionDual, ClassDescription {
        /// <summary>
        /// DispId 1 matches the same property on IFnClassDescriptionDual, so early-bound and
        /// late-bound callers reach the same COM member.
        /// </summary>
        [DispId(1)]
        public virtual extern string Name {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// The descriptions of the properties an object of this class carries.
        /// </summary>
        [DispId(2)]
        public virtual extern PropertyDescriptions PropertyDescriptions {
            // Marshaled as an interface pointer and wrapped as PropertyDescriptions, the same type
            // that Library.FilterPropertyDescriptions returns.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(2)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// A library user, as Library.ActiveUser returns it.
    /// </summary>
    [ComImport()]
    [Guid("9C4B0E50-8FD6-534E-9FB1-F8B4CCCB5F79")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class UserClass : IFnUserDual, User {
        [DispId(1)]
        public virtual extern string Name {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
    }
    
    /// <summary>
    /// One entry of Choices: ID is the stored identifier (a VARIANT), Value the displayed text.
    /// </summary>
    [ComImport()]
    [Guid("95668F42-F075-5493-8F46-B0ABA6B540E2")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class ChoiceClass : IFnChoiceDual, Choice {
        /// <summary>
        /// DispId 0 makes Value the default member, which late-bound callers get when they use a
        /// Choice without naming a property.
        /// </summary>
        [DispId(0)]
        public virtual extern string Value {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(0)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(1)]
        public virtual extern object ID {
            // UnmanagedType.Struct turns the VARIANT into a boxed .NET object, so a caller has to
            // test or cast its runtime type before use.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(1)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
        }
    }
    
    [ComImport()]
    [Guid("F41D694C-54DE-5837-BD46-62772212DE40")]
    [TypeLibType(((short)(4176)))]
    public interface IFnClassDescriptionDual : IFnGenericObject {
        [DispId(1)]
        string Name {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(2)]
        PropertyDescriptions PropertyDescriptions {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// 4176 is 0x1050, the value DefaultInterfaces.cs writes in hex for its dual interfaces.
    /// </summary>
    [ComImport()]
    [Guid("6F077582-0C6A-53F2-89FF-D66F3F846472")]
    [TypeLibType(((short)(4176)))]
    public interface IFnUserDual : IFnGenericObject {
        [DispId(1)]
        string Name {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
    }
    
    /// <summary>
    /// Unlike the other two interfaces here, this one does not derive from IFnGenericObject, so a
    /// Choice cannot be passed where an IFnGenericObject is expected.
    /// </summary>
    [ComImport()]
    [Guid("887B3355-046C-59FF-A67D-5390CB4F4F9F")]
    [TypeLibType(((short)(4176)))]
    public interface IFnChoiceDual {
        [DispId(0)]
        string Value {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(0)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(1)]
        object ID {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
        }
    }
}
