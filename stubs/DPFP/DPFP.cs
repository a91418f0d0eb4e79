// Stand-in for the fingerprint reader SDK that MiraZo uses (namespaces DPFP.*). The reader is a
// device and is not rebuilt: a run or a test hands the reader a sample with Capture.Present, and
// every started capture reports it to its event handler. A sample's features are a hash of its
// bytes, so verification matches a presented finger against what was enrolled from the same bytes.
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;

namespace DPFP
{
    public class Sample
    {
        public byte[] Data { get; }
        public Sample(byte[] data) { Data = data ?? new byte[0]; }
    }

    public class FeatureSet
    {
        internal byte[] Bytes = new byte[0];
    }

    public class Template
    {
        internal byte[] Bytes = new byte[0];
        public void DeSerialize(byte[] data) { Bytes = (byte[])data.Clone(); }
        public void Serialize(ref byte[] data) { data = (byte[])Bytes.Clone(); }
    }
}

namespace DPFP.Capture
{
    public enum CaptureFeedback { Good, None, TooLight, TooDark, TooNoisy, LowContrast }

    public interface EventHandler
    {
        void OnComplete(object Capture, string ReaderSerialNumber, DPFP.Sample Sample);
        void OnFingerGone(object Capture, string ReaderSerialNumber);
        void OnFingerTouch(object Capture, string ReaderSerialNumber);
        void OnReaderConnect(object Capture, string ReaderSerialNumber);
        void OnReaderDisconnect(object Capture, string ReaderSerialNumber);
        void OnSampleQuality(object Capture, string ReaderSerialNumber, CaptureFeedback CaptureFeedback);
    }

    /// <summary>Turns a sample into the picture a reader would show: its bytes as grey pixels.</summary>
    public class SampleConversion
    {
        public void ConvertToPicture(DPFP.Sample Sample, ref System.Drawing.Bitmap Bitmap)
        {
            const int side = 64;
            Bitmap = new System.Drawing.Bitmap(side, side);
            for (int i = 0; i < side * side; i++)
            {
                int v = Sample.Data.Length == 0 ? 255 : Sample.Data[i % Sample.Data.Length];
                Bitmap.SetPixel(i % side, i / side, System.Drawing.Color.FromArgb(v, v, v));
            }
        }
    }

    public class Capture
    {
        public const string ReaderSerial = "STANDIN-0001";
        static readonly List<Capture> started = new List<Capture>();
        public EventHandler EventHandler { get; set; }

        public void StartCapture() { lock (started) if (!started.Contains(this)) started.Add(this); }
        public void StopCapture() { lock (started) started.Remove(this); }

        /// <summary>The finger on the reader: each started capture reports the sample to its handler.</summary>
        public static void Present(DPFP.Sample sample)
        {
            Capture[] now;
            lock (started) now = started.ToArray();
            foreach (var c in now)
            {
                var h = c.EventHandler;
                if (h == null) continue;
                h.OnFingerTouch(c, ReaderSerial);
                h.OnSampleQuality(c, ReaderSerial, sample.Data.Length > 0 ? CaptureFeedback.Good : CaptureFeedback.None);
                h.OnComplete(c, ReaderSerial, sample);
                h.OnFingerGone(c, ReaderSerial);
            }
        }
    }
}

namespace DPFP.Processing
{
    public enum DataPurpose { Unknown, Verification, Enrollment }

    public class FeatureExtraction
    {
        public void CreateFeatureSet(DPFP.Sample Sample, DataPurpose Purpose, ref DPFP.Capture.CaptureFeedback feedback, ref DPFP.FeatureSet features)
        {
            if (Sample == null || Sample.Data.Length == 0) { feedback = DPFP.Capture.CaptureFeedback.None; return; }
            using (var sha = SHA256.Create()) features.Bytes = sha.ComputeHash(Sample.Data);
            feedback = DPFP.Capture.CaptureFeedback.Good;
        }
    }

    public class Enrollment
    {
        public enum Status { Unknown, Insufficient, Failed, Ready }
        const int Needed = 4;
        readonly List<byte[]> sets = new List<byte[]>();
        public Status TemplateStatus { get; private set; } = Status.Unknown;
        public DPFP.Template Template { get; private set; }
        public uint FeaturesNeeded => (uint)(Needed - sets.Count);

        public void AddFeatures(DPFP.FeatureSet features)
        {
            if (TemplateStatus == Status.Ready || TemplateStatus == Status.Failed) return;
            // Only a feature set byte-identical to the first one is accepted, so every enrollment
            // sample must have the same bytes; a real enrollment builds its template from several
            // different impressions of the same finger.
            if (sets.Count > 0 && !sets[0].SequenceEqual(features.Bytes)) { TemplateStatus = Status.Failed; return; }
            sets.Add(features.Bytes);
            if (sets.Count < Needed) { TemplateStatus = Status.Insufficient; return; }
            Template = new DPFP.Template { Bytes = (byte[])sets[0].Clone() };
            TemplateStatus = Status.Ready;
        }

        public void Clear() { sets.Clear(); Template = null; TemplateStatus = Status.Unknown; }
    }
}

namespace DPFP.Verification
{
    public class Verification
    {
        public class Result
        {
            public bool Verified;
            public int FARAchieved;
        }

        public void Verify(DPFP.FeatureSet FeatureSet, DPFP.Template Template, Result Result)
        {
            // A match here means the hashes are exactly equal, and FARAchieved is set only to 0 or
            // int.MaxValue; a real matcher accepts differing impressions of one finger and reports
            // the false accept rate it reached.
            Result.Verified = FeatureSet != null && Template != null && FeatureSet.Bytes.Length > 0 && FeatureSet.Bytes.SequenceEqual(Template.Bytes);
            Result.FARAchieved = Result.Verified ? 0 : int.MaxValue;
        }
    }
}
