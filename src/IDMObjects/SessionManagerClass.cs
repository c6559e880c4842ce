/*
 * Declares a creatable COM class for a session manager whose ClearAll call is forwarded to the
 * registered COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[Guid("63FC811F-4956-11D1-9ABE-00805FEDB6EB")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class SessionManagerClass : IFnSessions, SessionManager
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ClearAll();
	}
}
