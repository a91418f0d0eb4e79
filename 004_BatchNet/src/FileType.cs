namespace BatchNet
{
    /// <summary>
    /// The request file type that _OCXBatchNet.Send takes (default TTYPE_INP); same values as Charge.FileType.
    /// </summary>
    public enum FileType
    {
        TTYPE_CLR = 0,
        TTYPE_INP = 1,
        TTYPE_PRO = 2,
        TTYPE_XML = 3,
        TTYPE_INF = 4,
        TTYPE_BCH = 5,
        TTYPE_DUP = 6,
    }
}
