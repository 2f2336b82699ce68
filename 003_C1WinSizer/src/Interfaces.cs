using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.Sizer
{
    /// <summary>
    /// A row or column as the layout engine and the collections see it.
    /// </summary>
    public interface IBand
    {
        int Size { get; }
        bool IsFixedSize { get; set; }
        bool IsSplitter { get; set; }
        Rectangle Bounds { get; }
        IBand NextBand { get; }
        int ProportionalSize { get; set; }
        IBandCollection Owner { get; }
        int Position { get; set; }
        double SizePercent { get; set; }
        void SetSize(int value, bool adjust);
        void SetBounds(Rectangle bounds);
    }

    public interface IRow : IBand
    {
    }

    public interface IColumn : IBand
    {
    }

    public interface IBandCollection : IEnumerable
    {
        IBand this[int index] { get; }
        int Count { get; }
        int IndexOf(IBand band);
        void PerformLayout();
        string Serialize();
        void Deserialize(string value);
        ISizerGrid Owner { get; }
    }

    public interface IRowCollection : IBandCollection
    {
    }

    public interface IColumnCollection : IBandCollection
    {
    }

    /// <summary>
    /// The grid that owns the rows and columns; the bands call back into it after a change.
    /// </summary>
    public interface ISizerGrid
    {
        void UpdateControls();
        void UpdateLayout();
        ISizer SizerControl { get; }
        /// <summary>Bands selected in a designer; they keep their size during layout.</summary>
        object[] SelectedObjects { get; }
    }

    /// <summary>
    /// The control that hosts a grid: its geometry, and the snapping of its children.
    /// </summary>
    public interface ISizer
    {
        void SnapToGrid();
        void ValidateControls();
        Border Border { get; }
        Padding Padding { get; }
        int SplitterWidth { get; }
        Size GridSize { get; }
        Size ReferenceSize { get; }
    }

    /// <summary>Marks the components of this library.</summary>
    public interface ISizerComponent
    {
    }
}
