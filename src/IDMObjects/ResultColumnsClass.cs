/*
 * Declares a creatable COM class for a result-column collection that can be walked with foreach
 * through its COM enumerator.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[Guid("DB5935CF-C796-11D2-9011-00104BCAD357")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class ResultColumnsClass : IFnResultColumns, ResultColumns, IEnumerable
	{
        /// <summary>
        /// Dispatch identifier -4 is the standard COM new-enumerator slot; the custom marshaler
        /// wraps the returned IEnumVARIANT as an IEnumerator.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAsAttribute(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
	}
}
