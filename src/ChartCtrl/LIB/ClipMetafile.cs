/*
 * Puts an enhanced metafile on the Windows clipboard through user32 and gdi32 calls. Put takes the
 * metafile's handle, makes a separate copy, and hands only the copy to the clipboard. The copy is
 * deleted exactly when the clipboard did not accept it, and the original handle is always deleted.
 */
using System;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace LIB
{
	/// <summary>
	/// メタファイルをクリップボードへ(CF_ENHMETAFILE)
	/// Win32 の user32/gdi32 を使うので Windows でのみ動作する
	/// </summary>
	public class ClipMetafile
	{
		private const uint CF_ENHMETAFILE = 14;

		[DllImport("user32.dll")]
		private static extern bool OpenClipboard(IntPtr hWndNewOwner);
		[DllImport("user32.dll")]
		private static extern bool EmptyClipboard();
		[DllImport("user32.dll")]
		private static extern IntPtr SetClipboardData(uint uFormat, IntPtr hMem);
		[DllImport("user32.dll")]
		private static extern bool CloseClipboard();
		[DllImport("gdi32.dll")]
		private static extern IntPtr CopyEnhMetaFile(IntPtr hemfSrc, IntPtr hNULL);
		[DllImport("gdi32.dll")]
		private static extern bool DeleteEnhMetaFile(IntPtr hemf);

		/// <summary>
		/// メタファイルの複製をクリップボードへ置く。呼び出し側はメタファイルを破棄してよい
		/// </summary>
		/// <returns>置けた場合true</returns>
		public static bool Put(IntPtr hWnd, Metafile metafile)
		{
			bool result = false;
			IntPtr hEmf = metafile.GetHenhmetafile();
			if (hEmf.Equals(IntPtr.Zero)) return false;
			// A null second argument makes the copy in memory rather than in a file.
			IntPtr hEmf2 = CopyEnhMetaFile(hEmf, IntPtr.Zero);
			if (!hEmf2.Equals(IntPtr.Zero))
			{
				if (OpenClipboard(hWnd))
				{
					if (EmptyClipboard())
					{
						IntPtr hRes = SetClipboardData(CF_ENHMETAFILE, hEmf2);
						// SetClipboardData returns the handle it stored, so a match means the
						// clipboard now owns the copy and it must not be deleted here.
						result = hRes.Equals(hEmf2);
					}
					CloseClipboard();
				}
				if (!result) DeleteEnhMetaFile(hEmf2);
			}
			DeleteEnhMetaFile(hEmf);
			return result;
		}
	}
}
