// Stand-in for the OPOS line display control (OposLineDisplay_CCO: OPOSLineDisplay / OPOSLineDisplayClass),
// the customer pole display that MELRATRA.VFDDisplay drives. Devices are found as the other OPOS
// stand-ins find theirs (OposStandIns.OposDevice: the file N.txt in the device folder), so Open fails with
// OPOS_E_NOEXIST for an unknown name. The display is Rows x Columns characters; each change appends the
// whole screen to the device's file (its last Rows lines are what the display shows), and Screen(name)
// gives the screen now shown.
using System;
using System.Collections.Generic;

namespace OposLineDisplay_CCO
{
    public class OPOSLineDisplay : OposStandIns.OposDevice
    {
        static readonly Dictionary<string, string[]> screens = new Dictionary<string, string[]>(StringComparer.OrdinalIgnoreCase);

        string device;
        string[] screen;
        int row, column;

        public int Rows { get; } = 2;
        public int Columns { get; } = 20;
        public int BlinkRate { get; set; }

        /// <summary>The lines the named display shows now (Nothing if it was never opened).</summary>
        public static string[] Screen(string deviceName)
        {
            lock (screens) return screens.TryGetValue(deviceName, out var s) ? (string[])s.Clone() : null;
        }

        public new int Open(string DeviceName)
        {
            if (base.Open(DeviceName) != OPOS_SUCCESS) return ResultCode;
            device = DeviceName;
            screen = Screen(device) ?? Blank();
            return ResultCode;
        }

        public int ClearText()
        {
            if (!Ready()) return ResultCode;
            row = column = 0;
            screen = Blank();
            return Show();
        }

        public int DisplayText(string Data, int Attribute)
        {
            if (!Ready()) return ResultCode;
            foreach (char c in Data ?? "")
            {
                if (c == '\r') { column = 0; continue; }
                if (c == '\n' || column >= Columns) { column = 0; row = (row + 1) % Rows; if (c == '\n') continue; }
                var line = screen[row].ToCharArray();
                line[column++] = c;
                screen[row] = new string(line);
            }
            return Show();
        }

        public int DisplayTextAt(int Row, int Column, string Data, int Attribute)
        {
            if (!Ready()) return ResultCode;
            if (Row < 0 || Row >= Rows || Column < 0 || Column >= Columns) return Result(OPOS_E_ILLEGAL);
            row = Row; column = Column;
            return DisplayText(Data, Attribute);
        }

        /// <summary>Direction 1 up, 2 down, 3 left, 4 right (DISP_ST_*), by Units rows or columns.</summary>
        public int ScrollText(int Direction, int Units)
        {
            if (!Ready()) return ResultCode;
            if (Direction < 1 || Direction > 4) return Result(OPOS_E_ILLEGAL);
            for (int u = 0; u < Units; u++)
                for (int r = 0; r < Rows; r++)
                {
                    int k = Direction == 2 ? Rows - 1 - r : r;
                    string blank = new string(' ', Columns);
                    switch (Direction)
                    {
                        case 1: screen[k] = k < Rows - 1 ? screen[k + 1] : blank; break;
                        case 2: screen[k] = k > 0 ? screen[k - 1] : blank; break;
                        case 3: screen[k] = screen[k].Substring(1) + " "; break;
                        case 4: screen[k] = " " + screen[k].Substring(0, Columns - 1); break;
                    }
                }
            return Show();
        }

        // Open, claimed and enabled: the base class checks this on an empty write.
        bool Ready() => Write("", true) == OPOS_SUCCESS;

        string[] Blank()
        {
            var s = new string[Rows];
            for (int r = 0; r < Rows; r++) s[r] = new string(' ', Columns);
            return s;
        }

        int Show()
        {
            lock (screens) screens[device] = (string[])screen.Clone();
            return Write(string.Join(Environment.NewLine, screen) + Environment.NewLine, true);
        }
    }

    public class OPOSLineDisplayClass : OPOSLineDisplay { }
}
