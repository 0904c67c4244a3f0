// Stand-in for the Xceed Chart library (Xceed.Chart.Utilities and Xceed.Chart.GraphicsCore): value formats and alignments.
namespace Xceed.Chart.Utilities
{
    public enum ValueFormat { Numeric, Custom, LongTime, ShortTime, ShortDate, LongDate, Percentage, Currency }
}

namespace Xceed.Chart.GraphicsCore
{
    public enum RenderDevice { GDIPlus, OpenGL }
    public enum HorzAlign { Left, Center, Right }
    public enum VertAlign { Top, Center, Bottom }
}
