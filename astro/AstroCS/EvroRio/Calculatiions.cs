namespace EvroRio
{
    /// <summary>What VB's Calculatiions cannot give the C# callers itself.</summary>
    internal static class CalculatiionsForCSharp
    {
        // VB cannot declare an instance DecimalToHMS beside the Shared decimalToHMS (the same name but for case, the same parameters).
        public static void DecimalToHMS(this Calculatiions c, double pDec, ref int pHr, ref int pMin, ref double pSec) => Calculatiions.decimalToHMS(pDec, ref pHr, ref pMin, ref pSec);
    }
}
