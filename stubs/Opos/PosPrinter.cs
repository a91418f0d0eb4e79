// Stand-in for the OPOS POS printer control object (OposPOSPrinter_CCO.OPOSPOSPrinter), the receipt and
// kitchen printers of winprtspl. A device named N is there when the file N.txt exists in the device
// folder (environment variable OPOS_STANDIN_DIR; unset: the folder "opos" beside the program); what
// the printer is given is appended to that file: text with its escape codes as it is, bitmaps and
// barcodes as a line saying so. Result codes are the OPOS ones.
using System;
using System.IO;

namespace OposStandIns
{
    /// <summary>What the OPOS device stand-ins share: open, claim, enable, release, close and the output file.</summary>
    public abstract class OposDevice
    {
        public const int OPOS_SUCCESS = 0, OPOS_E_CLOSED = 101, OPOS_E_NOTCLAIMED = 103, OPOS_E_DISABLED = 105,
            OPOS_E_ILLEGAL = 106, OPOS_E_NOEXIST = 109, OPOS_E_OFFLINE = 108;

        string file;
        bool claimed, enabled;

        public int ResultCode { get; protected set; } = OPOS_E_CLOSED;
        public int ResultCodeExtended { get; protected set; }

        /// <summary>The device folder: OPOS_STANDIN_DIR, else "opos" in the program's folder.</summary>
        public static string Folder =>
            Environment.GetEnvironmentVariable("OPOS_STANDIN_DIR") is string d && d != ""
                ? d : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "opos");

        protected int Result(int code) { ResultCode = code; return code; }

        public int Open(string DeviceName)
        {
            if (file != null) return Result(OPOS_E_ILLEGAL);
            string f = Path.Combine(Folder, DeviceName + ".txt");
            if (DeviceName == "" || !File.Exists(f)) return Result(OPOS_E_NOEXIST);
            file = f;
            return Result(OPOS_SUCCESS);
        }

        public int ClaimDevice(int Timeout)
        {
            if (file == null) return Result(OPOS_E_CLOSED);
            claimed = true;
            return Result(OPOS_SUCCESS);
        }

        public bool DeviceEnabled
        {
            get => enabled;
            set
            {
                if (file == null) { Result(OPOS_E_CLOSED); return; }
                if (!claimed) { Result(OPOS_E_NOTCLAIMED); return; }
                enabled = value;
                Result(OPOS_SUCCESS);
            }
        }

        public int ReleaseDevice()
        {
            if (file == null) return Result(OPOS_E_CLOSED);
            if (!claimed) return Result(OPOS_E_ILLEGAL);
            claimed = enabled = false;
            return Result(OPOS_SUCCESS);
        }

        public int Close()
        {
            if (file == null) return Result(OPOS_E_CLOSED);
            file = null;
            claimed = enabled = false;
            return Result(OPOS_SUCCESS);
        }

        /// <summary>Appends to the output file when the device is open, claimed (and enabled, if asked);
        /// a device whose file has gone is off line.</summary>
        protected int Write(string text, bool needEnabled)
        {
            if (file == null) return Result(OPOS_E_CLOSED);
            if (!claimed) return Result(OPOS_E_NOTCLAIMED);
            if (needEnabled && !enabled) return Result(OPOS_E_DISABLED);
            if (!File.Exists(file)) return Result(OPOS_E_OFFLINE);
            File.AppendAllText(file, text);
            return Result(OPOS_SUCCESS);
        }

        protected bool IsOpen => file != null;
    }
}

namespace OposPOSPrinter_CCO
{
    public class OPOSPOSPrinter : OposStandIns.OposDevice
    {
        /// <summary>Receipt line width in dots (an 80 mm printer at 180 dpi).</summary>
        public int RecLineWidth => IsOpen ? 512 : 0;

        public int PrintNormal(int Station, string Data) => Write(Data, true);

        public int PrintBitmap(int Station, string FileName, int Width, int Alignment)
        {
            if (IsOpen && !File.Exists(FileName)) return Result(OPOS_E_NOEXIST);
            return Write("[bitmap " + FileName + " width " + Width + " alignment " + Alignment + "]\r\n", true);
        }

        public int PrintBarCode(int Station, string Data, int Symbology, int Height, int Width, int Alignment, int TextPosition) =>
            Write("[barcode " + Data + " symbology " + Symbology + " height " + Height + " width " + Width +
                  " alignment " + Alignment + " text " + TextPosition + "]\r\n", true);
    }
}
