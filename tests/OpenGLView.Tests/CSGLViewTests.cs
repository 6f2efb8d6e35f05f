/*
 * Renders a CSGLView off screen into a 200×200 bitmap with chosen look-at axis values, then checks
 * the picture: red and green torus pixels with black corners, a wide flat band seen along x, and a
 * changed image for other axis values.
 */
using System.Drawing;
using OpenGLView;
using Xunit;

public class CSGLViewTests
{
	// Draws the control as a user sees it, through WinForms' own DrawToBitmap.
	static Bitmap Picture(float x, float y, float z)
	{
		// Setting Size in the initializer makes the control build its context and buffer at
		// 200×200 before DrawToBitmap paints it.
		using (var view = new CSGLView { Size = new Size(200, 200), m_XAxis = x, m_YAxis = y, m_ZAxis = z })
		{
			var bmp = new Bitmap(200, 200);
			view.DrawToBitmap(bmp, new Rectangle(0, 0, 200, 200));
			return bmp;
		}
	}

	[Fact]
	public void ShowsLitCheckeredTorusOnBlack()
	{
		using (Bitmap pic = Picture(0, 1, 0))
		{
			int red = 0, green = 0;
			for (int y = 0; y < pic.Height; y++)
				for (int x = 0; x < pic.Width; x++)
				{
					Color c = pic.GetPixel(x, y);
					// A pixel counts only when its channel exceeds 60 and twice the other; R 120,
					// G 50 counts as red.
					if (c.R > 60 && c.R > 2 * c.G) red++;
					if (c.G > 60 && c.G > 2 * c.R) green++;
				}
			Assert.True(red > 100, "red pixels: " + red);
			Assert.True(green > 100, "green pixels: " + green);
			foreach (var p in new[] { new Point(0, 0), new Point(199, 0), new Point(0, 199), new Point(199, 199) })
				Assert.Equal(Color.Black.ToArgb(), pic.GetPixel(p.X, p.Y).ToArgb());
		}
	}

	// The ring lies in the x-y plane and +z is up, so seen along x, as along y, it is a flat band across the view.
	[Fact]
	public void RingSeenSidewaysIsAFlatBand()
	{
		using (Bitmap pic = Picture(1, 0, 0))
		{
			int left = pic.Width, right = -1, top = pic.Height, bottom = -1;
			for (int y = 0; y < pic.Height; y++)
				for (int x = 0; x < pic.Width; x++)
					if (pic.GetPixel(x, y).ToArgb() != Color.Black.ToArgb())
					{
						left = System.Math.Min(left, x); right = System.Math.Max(right, x);
						top = System.Math.Min(top, y); bottom = System.Math.Max(bottom, y);
					}
			// The box around all non-black pixels must be more than twice as wide as it is tall.
			Assert.True(right - left > 2 * (bottom - top), "width " + (right - left) + ", height " + (bottom - top));
		}
	}

	[Fact]
	public void OtherAxisValuesGiveAnotherPicture()
	{
		using (Bitmap a = Picture(0, 1, 0), b = Picture(1, 1, 0.8f))
		{
			int differing = 0;
			for (int y = 0; y < a.Height; y++)
				for (int x = 0; x < a.Width; x++)
					if (a.GetPixel(x, y) != b.GetPixel(x, y)) differing++;
			// More than 2000 of the 40000 pixels, about 5 percent, must differ.
			Assert.True(differing > 2000, "differing pixels: " + differing);
		}
	}
}
