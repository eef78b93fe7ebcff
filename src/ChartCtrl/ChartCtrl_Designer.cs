/*
 * Hides rendering-related properties, such as clipping, DPI, smoothing and text-rendering
 * settings, from the property list that the Windows Forms designer shows for the control. It
 * removes them after the base designer has built the list.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using System.Windows.Forms.Design;	// Designer

namespace ChartCtrl
{
	/// <summary>
	/// チャートコントロールのデザイナの設計
	/// </summary>
	class ChartCtrl_Designer : ControlDesigner
	{
		/// <summary>
		/// IDictionary.Remove leaves the dictionary unchanged when a key is absent, so every name
		/// here can be removed safely.
		/// </summary>
		protected override void PostFilterProperties(System.Collections.IDictionary properties)
		{
			properties.Remove("Clip");
			properties.Remove("ClipBounds");
			properties.Remove("CompositingMode");
			properties.Remove("CompositingQuality");
			properties.Remove("DpiX");
			properties.Remove("DpiY");
			properties.Remove("InterpolationMode");
			properties.Remove("IsClipEmpty");
			properties.Remove("IsVisibleClipEmpty");
			properties.Remove("PixelOffsetMode");
			properties.Remove("RatioX");
			properties.Remove("RatioY");
			properties.Remove("RenderingOrigin");
			properties.Remove("SmoothingMode");
			properties.Remove("TextContrast");
			properties.Remove("TextRenderingHint");
			properties.Remove("VisibleClipBounds");

			return;
		}

	}
}
