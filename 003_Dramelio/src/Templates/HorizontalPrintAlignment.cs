/*
 * Horizontal alignments for printing, where PrintCenter, PrintToLeft and PrintToRight alias Center
 * (0), Left and Right.
 */
namespace Dramelio.Templates
{
    public enum HorizontalPrintAlignment
    {
        Center,
        Left,
        Right,
        PrintCenter = Center, PrintToLeft = Left, PrintToRight = Right
    }
}
