/*
 * Declares the scale control as a COM-creatable runtime-callable wrapper. None of its extern
 * methods has a body here: the runtime routes each call to the registered component by its DispId.
 * DataEvent and ErrorEvent are raised from the component's _DCasScaleEvents source interface. Each
 * method returns the component's int result code rather than data, so ReadWeight hands the reading
 * back through its ref argument.
 */
namespace CASSCALELib
{


    using System.Runtime.InteropServices;


    [ComImport, Guid("82219D00-56E9-43BB-87C6-D07329D36DF2"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces(typeof(_DCasScaleEvents))]
    public class CasScaleClass : _DCasScale, CasScale, _DCasScaleEvents_Event
    {
        /// <summary>
        /// DispIds 34 to 44 match those on _DCasScale, so both views reach the same component
        /// members.
        /// </summary>
        [DispId(34)]
        public extern virtual int Open([MarshalAs(UnmanagedType.Struct)] object DeviceName);
        [DispId(35)]
        public extern virtual int Claim(int Timeout);
        [DispId(36)]
        public extern virtual int Release();
        [DispId(37)]
        public extern virtual int ReadWeight(ref int pWeightData, int Timeout);
        [DispId(38)]
        public extern virtual int ClearInput();
        [DispId(39)]
        public extern virtual int ClearOutput();
        [DispId(40)]
        public extern virtual int CheckHealth(int Level);
        [DispId(41)]
        public extern virtual int DirectIO(int Command, ref int pData, [MarshalAs(UnmanagedType.BStr)] ref string pString);
        [DispId(42)]
        public extern virtual int DisplayText([MarshalAs(UnmanagedType.Struct)] object Data);
        [DispId(43)]
        public extern virtual int ZeroScale();
        [DispId(44)]
        public extern virtual int Close();
        public extern virtual event _DCasScaleEvents_DataEventEventHandler DataEvent;
        public extern virtual event _DCasScaleEvents_ErrorEventEventHandler ErrorEvent;
    }
}
