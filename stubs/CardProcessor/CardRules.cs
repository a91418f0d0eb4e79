// Stands in for the card processor's decision on a card (the processor is an outside service): the checks it makes
// on the card itself. Shared by the PCCharge stand-in (AxOCXEvveTia) and the payment-server stand-in (stubs/PaymentServer).
namespace CardProcessor
{
    using System;
    using System.Globalization;
    using System.Linq;
    using System.Security.Cryptography;

    public static class CardRules
    {
        /// <summary>The issuer by the card number's prefix, under the names MiraZo's tip-line settings use.</summary>
        public static string CardType(string card)
        {
            card = Digits(card);
            if (card.StartsWith("4")) return "Visa";
            if (card.StartsWith("34") || card.StartsWith("37")) return "AMEX";
            if (card.StartsWith("6011") || card.StartsWith("65") || Prefix(card, 3, 644, 649)) return "Disc";
            if (Prefix(card, 2, 51, 55) || Prefix(card, 4, 2221, 2720)) return "MC";
            if (card.StartsWith("36") || card.StartsWith("38") || Prefix(card, 3, 300, 305)) return "Diners";
            if (card.StartsWith("35")) return "JCB";
            return "";
        }

        /// <summary>Whether the number has a length its issuer issues (12 to 19 digits for an unknown issuer).</summary>
        public static bool ValidLength(string card)
        {
            if (string.IsNullOrEmpty(card) || !card.Trim().All(char.IsDigit)) return false;
            int n = card.Trim().Length;
            switch (CardType(card))
            {
                case "Visa": return n == 13 || n == 16 || n == 19;
                case "AMEX": return n == 15;
                case "MC": return n == 16;
                case "Disc": return n == 16 || n == 19;
                case "Diners": return n == 14 || n == 16;
                default: return n >= 12 && n <= 19;
            }
        }

        public static bool Luhn(string card)
        {
            card = (card ?? "").Trim();
            if (card.Length < 12 || !card.All(char.IsDigit)) return false;
            int sum = card.Reverse().Select((c, i) => (c - '0') * (i % 2 == 1 ? 2 : 1)).Sum(d => d > 9 ? d - 9 : d);
            return sum % 10 == 0;
        }

        /// <summary>An MMYY expiry (MM/YY accepted) good through the end of its month.</summary>
        public static bool Expired(string mmyy)
        {
            string d = Digits(mmyy);
            if (d.Length != 4 || !int.TryParse(d.Substring(0, 2), out int month) || month < 1 || month > 12) return true;
            return new DateTime(2000 + int.Parse(d.Substring(2)), month, 1).AddMonths(1) <= DateTime.Today;
        }

        /// <summary>Why the processor declines a sale of this card and amount, or null when it approves.</summary>
        public static string DeclineReason(string card, string expiry, decimal amount)
        {
            if (!ValidLength(card) || !Luhn(card)) return "INVALID CARD NUMBER";
            if (Expired(expiry)) return "EXPIRED CARD";
            if (amount <= 0) return "INVALID AMOUNT";
            return null;
        }

        /// <summary>A fresh six-digit approval code.</summary>
        public static string NewAuthCode()
        {
            var b = new byte[4];
            using (var rng = RandomNumberGenerator.Create()) rng.GetBytes(b);
            return (BitConverter.ToUInt32(b, 0) % 1000000).ToString("000000");
        }

        public static string Last4(string card)
        {
            card = Digits(card);
            return card.Length <= 4 ? card : card.Substring(card.Length - 4);
        }

        /// <summary>Amounts come as decimals or as text in the current or the invariant culture.</summary>
        public static decimal ParseAmount(string text)
        {
            if (decimal.TryParse(text, NumberStyles.Currency, CultureInfo.CurrentCulture, out decimal d)) return d;
            return decimal.TryParse(text, NumberStyles.Currency, CultureInfo.InvariantCulture, out d) ? d : 0m;
        }

        private static string Digits(string s) => new string((s ?? "").Where(char.IsDigit).ToArray());

        private static bool Prefix(string card, int len, int lo, int hi) =>
            card.Length >= len && int.TryParse(card.Substring(0, len), out int p) && p >= lo && p <= hi;
    }
}
