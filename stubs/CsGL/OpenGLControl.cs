// Stand-in for the CsGL OpenGL binding, drawing through OSMesa: a UserControl with an OSMesa
// context (RGBA colour buffer of the control's size, 16-bit depth buffer) that calls glDraw on
// each paint and shows the rendered buffer.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace CsGL.OpenGL
{
	public class OpenGLControl : UserControl
	{
		const string Lib = "libOSMesa.so.8";
		const uint GL_RGBA = 0x1908, GL_UNSIGNED_BYTE = 0x1401;

		[DllImport(Lib)] static extern IntPtr OSMesaCreateContextExt(uint format, int depthBits, int stencilBits, int accumBits, IntPtr sharelist);
		[DllImport(Lib)] static extern byte OSMesaMakeCurrent(IntPtr ctx, IntPtr buffer, uint type, int width, int height);
		[DllImport(Lib)] static extern void OSMesaDestroyContext(IntPtr ctx);

		IntPtr context, buffer;
		int bufWidth, bufHeight;

		protected virtual void InitGLContext() { }

		public virtual void glDraw() { }

		// Creates the context on first use, (re)allocates the buffer when the size changed, and
		// leaves the context current on it.
		void MakeCurrent()
		{
			int w = Math.Max(1, Width), h = Math.Max(1, Height);
			bool created = context == IntPtr.Zero, resized = w != bufWidth || h != bufHeight;
			if (created) {
				context = OSMesaCreateContextExt(GL_RGBA, 16, 0, 0, IntPtr.Zero);
				if (context == IntPtr.Zero) throw new InvalidOperationException("OSMesaCreateContextExt failed");
			}
			IntPtr old = IntPtr.Zero;
			if (resized) {
				old = buffer;
				buffer = Marshal.AllocHGlobal(w * h * 4);
				bufWidth = w; bufHeight = h;
			}
			if (OSMesaMakeCurrent(context, buffer, GL_UNSIGNED_BYTE, bufWidth, bufHeight) == 0)
				throw new InvalidOperationException("OSMesaMakeCurrent failed");
			if (old != IntPtr.Zero) Marshal.FreeHGlobal(old);
			if (resized) OpenGL.glViewport(0, 0, w, h);
			if (created) InitGLContext();
		}

		protected override void OnSizeChanged(EventArgs e)
		{
			base.OnSizeChanged(e);
			MakeCurrent();
			Invalidate();
		}

		protected override void OnPaintBackground(PaintEventArgs e) { }

		protected override void OnPaint(PaintEventArgs e)
		{
			MakeCurrent();
			glDraw();
			OpenGL.glFinish();
			int w = bufWidth, h = bufHeight;
			byte[] rgba = new byte[w * h * 4], row = new byte[w * 4];
			Marshal.Copy(buffer, rgba, 0, rgba.Length);
			using (Bitmap bmp = new Bitmap(w, h, PixelFormat.Format32bppRgb)) {
				BitmapData data = bmp.LockBits(new Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format32bppRgb);
				for (int y = 0; y < h; y++) {
					int s = (h - 1 - y) * w * 4;   // OSMesa rows are bottom-up
					for (int x = 0; x < row.Length; x += 4) {
						row[x] = rgba[s + x + 2]; row[x + 1] = rgba[s + x + 1]; row[x + 2] = rgba[s + x]; row[x + 3] = 255;
					}
					Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, row.Length);
				}
				bmp.UnlockBits(data);
				e.Graphics.DrawImageUnscaled(bmp, 0, 0);
			}
			base.OnPaint(e);
		}

		protected override void Dispose(bool disposing)
		{
			if (context != IntPtr.Zero) { OSMesaDestroyContext(context); context = IntPtr.Zero; }
			if (buffer != IntPtr.Zero) { Marshal.FreeHGlobal(buffer); buffer = IntPtr.Zero; }
			base.Dispose(disposing);
		}
	}
}
