// Stand-in for the Xceed Chart library (Xceed.Chart.Utilities and Xceed.Chart.GraphicsCore): value formats and alignments.
namespace Xceed.Chart.Utilities
{
    public enum ValueFormat
    {
        NumericFormat = 0, Custom = 1, Number = 2, Numeric = 2, Currency = 3, Scientific = 4, Percentage = 5,
        ShortDate = 6, LongDate = 7, LongTime = 8, DateTime = 9, ShortTime = 10
    }
}

namespace Xceed.Chart.GraphicsCore
{
    public enum RenderDevice { GDIPlus, OpenGL }
    public enum HorzAlign { Left, Center, Right }
    public enum VertAlign { Top, Center, Bottom }
}
