// Stand-in for DevComponents DotNetBar's DataGridViewX: a WinForms DataGridView whose
// Styles.DefaultStyle sets the grid's cell colours, grid colour and read-only state.
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar.Controls
{
    public class GridBaseStyle
    {
        public Color BorderColor { get; set; }
        public Color ForeColor { get; set; }
        public bool ReadOnly { get; set; }
        public Color SelectionBackColor { get; set; }
    }

    public class DataGridViewX : DataGridView
    {
        public DataGridViewX()
        {
            Styles = new GridStyles(this);
        }

        public GridStyles Styles { get; private set; }

        public class GridStyles
        {
            private readonly DataGridViewX _grid;
            private GridBaseStyle _default;

            internal GridStyles(DataGridViewX grid) { _grid = grid; }

            public GridBaseStyle DefaultStyle
            {
                get { return _default; }
                set
                {
                    _default = value;
                    if (!value.BorderColor.IsEmpty) _grid.GridColor = value.BorderColor;
                    if (!value.ForeColor.IsEmpty) _grid.DefaultCellStyle.ForeColor = value.ForeColor;
                    if (!value.SelectionBackColor.IsEmpty) _grid.DefaultCellStyle.SelectionBackColor = value.SelectionBackColor;
                    _grid.ReadOnly = value.ReadOnly;
                }
            }
        }
    }
}
