// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinMaskedEdit (mask settings used by grid columns).
namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum MaskMode { Raw, IncludeBoth }
}
