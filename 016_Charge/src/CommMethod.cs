/*
 * Defines two communication methods, file transfer as zero and TCP/IP as one.
 */
using System;
using System.Runtime.InteropServices ;

namespace Charge
{
	[ Guid("A21F9ED0-2B83-47ab-8C26-E4C9DD84FA5E") ]
	public enum CommMethod
	{
		File_Transfer=0,
		TCPIP=1,
	}
}
