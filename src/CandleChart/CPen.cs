/*
 * Wraps a GDI+ Pen so its colour, dash style and width can be edited as one expandable group in
 * the designer property grid, through CPenConverter; each setter changes the single wrapped Pen in
 * place.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.ComponentModel;

namespace CandleChart {
    /// <summary>
    /// ペン　プロパティ展開可能なクラス
    /// </summary>
    [TypeConverter(typeof(CPenConverter))]
    public class CPen {
        private Pen pen;
        /// <summary>
        /// The int width becomes the Pen's float Width; the Width setter later also accepts
        /// fractional values.
        /// </summary>
        public CPen (Color color,DashStyle style,int width) {
            pen = new Pen(color,width);
            pen.DashStyle = style;
        }
        public CPen() : this(Color.Black,DashStyle.Solid,1){
        }

        /// <summary>
        /// Hidden from the grid; drawing code uses this live Pen, so changes made through the
        /// setters reach it directly.
        /// </summary>
        [Browsable(false)]
        public Pen Pen {
            get {
                return pen;
            }
        }
        public Color Color {
            get {
                return pen.Color;
            }
            set {
                pen.Color = value;
            }
        }
        public DashStyle DashStyle {
            get {
                return pen.DashStyle;
            }
            set {
                pen.DashStyle = value;
            }
        }
        public float Width {
            get {
                return pen.Width;
            }
            set {
                pen.Width = value;
            }
        }
    }
    #region CPenコンバータ
    internal class CPenConverter : ExpandableObjectConverter {
        // Designer上のプロパティ欄に表示することを許可
        public override bool GetPropertiesSupported(ITypeDescriptorContext context) {
            return true;
        }

        // プロパティ欄に表示するプロパティ一覧
        public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) {
            // Returns the instance's own properties, filtered by the grid's attributes, so they
            // show as children of the expanded entry.
            return TypeDescriptor.GetProperties(value,attributes,true);
        }
    }
    #endregion
}
