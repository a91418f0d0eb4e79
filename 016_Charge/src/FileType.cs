/*
 * Seven file type codes with explicit values zero through six, tagged with a fixed GUID attribute.
 */
using System;
using System.Runtime.InteropServices ;

namespace Charge
{
	[ Guid("B6F11618-B6AD-45a0-9F22-FE8A0CE64489" )]
	public enum FileType
	{
		TTYPE_CLR=0,
		TTYPE_INP=1,
		TTYPE_PRO=2,
		TTYPE_XML=3,
		TTYPE_INF=4,
		TTYPE_BCH=5,
		TTYPE_DUP=6,
	}
}
