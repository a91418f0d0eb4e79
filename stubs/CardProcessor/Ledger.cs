// Stands in for the card processor's own record of transactions (an outside service): the PCCharge stand-in
// (AxOCXEvveTia) writes each transaction it runs here, and the PCBatch stand-in (AxOCXBatchNet) settles what was
// approved. The store is the text file ledger.txt, one tab-separated line per transaction, in the folder named by
// the environment variable PCCHARGE_DIR, else in the processor's Path when that folder exists, else in ~/.pccharge.
namespace CardProcessor
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Threading;

    public class LedgerEntry
    {
        public int TroutD;
        public string Kind = "", Result = "", Last4 = "", Auth = "", Merchant = "";
        public decimal Amount;
        /// <summary>The TroutD of the transaction this one refers to (completion, tip, void); 0 if none.</summary>
        public int Ref;

        internal string Line() => string.Join("\t", TroutD.ToString(CultureInfo.InvariantCulture), Kind, Result, Last4,
            Amount.ToString(CultureInfo.InvariantCulture), Auth, Ref.ToString(CultureInfo.InvariantCulture), Merchant);

        internal static LedgerEntry Parse(string line)
        {
            var f = line.Split('\t');
            return new LedgerEntry { TroutD = int.Parse(f[0], CultureInfo.InvariantCulture), Kind = f[1], Result = f[2], Last4 = f[3],
                Amount = decimal.Parse(f[4], CultureInfo.InvariantCulture), Auth = f[5], Ref = int.Parse(f[6], CultureInfo.InvariantCulture), Merchant = f[7] };
        }
    }

    public static class Ledger
    {
        public static string Folder(string path)
        {
            string dir = Environment.GetEnvironmentVariable("PCCHARGE_DIR");
            if (string.IsNullOrEmpty(dir))
                dir = !string.IsNullOrEmpty(path) && Directory.Exists(path) ? path
                    : Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".pccharge");
            return dir;
        }

        /// <summary>Whether the store can be reached (made if missing).</summary>
        public static bool Available(string path)
        {
            try { Directory.CreateDirectory(Folder(path)); return true; }
            catch (Exception) { return false; }
        }

        /// <summary>Runs <paramref name="work"/> on all entries under the store's lock; the entries it returns are
        /// numbered and appended.</summary>
        public static List<LedgerEntry> Update(string path, Func<List<LedgerEntry>, IEnumerable<LedgerEntry>> work)
        {
            string file = Path.Combine(Folder(path), "ledger.txt");
            Directory.CreateDirectory(Path.GetDirectoryName(file));
            for (int attempt = 0; ; attempt++)
            {
                FileStream fs;
                try { fs = new FileStream(file, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None); }
                catch (IOException) when (attempt < 100) { Thread.Sleep(50); continue; }
                using (fs)
                {
                    var all = new List<LedgerEntry>();
                    var reader = new StreamReader(fs);
                    string line;
                    while ((line = reader.ReadLine()) != null)
                        if (line.Trim() != "") all.Add(LedgerEntry.Parse(line));
                    var added = work(all).ToList();
                    fs.Seek(0, SeekOrigin.End);
                    var writer = new StreamWriter(fs);
                    int next = all.Count == 0 ? 1 : all.Max(e => e.TroutD) + 1;
                    foreach (var e in added) { e.TroutD = next++; writer.WriteLine(e.Line()); }
                    writer.Flush();
                    return added;
                }
            }
        }
    }
}
