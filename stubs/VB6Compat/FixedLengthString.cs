// Stands in for VB6.FixedLengthString of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility),
// which is not to be had here: a string of fixed length, padded with spaces or cut to that length.
namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public class FixedLengthString
    {
        private readonly int maxChars;
        private string value;

        public FixedLengthString(int MaxChars)
        {
            maxChars = MaxChars;
            value = new string('\0', MaxChars);
        }

        public FixedLengthString(int MaxChars, string InitialValue) : this(MaxChars)
        {
            Value = InitialValue;
        }

        public string Value
        {
            get { return value; }
            set
            {
                string s = value ?? "";
                this.value = s.Length >= maxChars ? s.Substring(0, maxChars) : s.PadRight(maxChars);
            }
        }

        public override string ToString() { return value; }
    }
}
