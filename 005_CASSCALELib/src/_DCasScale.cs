/*
 * Describes the scale's dispatch-only COM interface. Each call goes through IDispatch by its
 * DispId, so these numbers decide which component member runs, not the names or order, and they
 * must agree with CasScaleClass.
 */
namespace CASSCALELib
{


    using System.Runtime.InteropServices;

    [ComImport, Guid("61433F39-599E-4223-8BBC-FE1CA3DAE6F7"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public interface _DCasScale
    {
        [DispId(34)]
        int Open([MarshalAs(UnmanagedType.Struct)] object DeviceName);
        [DispId(35)]
        int Claim(int Timeout);
        [DispId(36)]
        int Release();
        [DispId(37)]
        int ReadWeight(ref int pWeightData, int Timeout);
        [DispId(38)]
        int ClearInput();
        [DispId(39)]
        int ClearOutput();
        [DispId(40)]
        int CheckHealth(int Level);
        /// <summary>
        /// pData and pString are both by reference, so the component can write results back into
        /// either.
        /// </summary>
        [DispId(41)]
        int DirectIO(int Command, ref int pData, [MarshalAs(UnmanagedType.BStr)] ref string pString);
        [DispId(42)]
        int DisplayText([MarshalAs(UnmanagedType.Struct)] object Data);
        [DispId(43)]
        int ZeroScale();
        [DispId(44)]
        int Close();
    }
}
