#pragma warning disable 1591

namespace LS6Lib
{
    using System.Runtime.InteropServices.ComTypes;
    
    /// <summary>
    /// PORTTYPE
    /// </summary>
    public enum PORTTYPE : int
    {
        
        /// <summary>
        /// COMPort = 0
        /// </summary>
        COMPort = 0,
        
        /// <summary>
        /// TCPPort = 1
        /// </summary>
        TCPPort = 1,
    }
}
#pragma warning restore 1591
