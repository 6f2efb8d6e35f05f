// Stand-in for the CsGL OpenGL binding, drawing through OSMesa: the GL constants and functions
// that CSGLView calls, bound to Debian's libOSMesa.so.8, which exports the gl* functions itself.
using System.Runtime.InteropServices;

namespace CsGL.OpenGL
{
	public class OpenGL
	{
		const string Lib = "libOSMesa.so.8";

		public const uint GL_COLOR_BUFFER_BIT = 0x4000, GL_DEPTH_BUFFER_BIT = 0x0100;
		public const uint GL_TRIANGLE_STRIP = 0x0005, GL_LEQUAL = 0x0203, GL_FRONT = 0x0404;
		public const uint GL_DEPTH_TEST = 0x0B71, GL_LIGHTING = 0x0B50, GL_LIGHT0 = 0x4000;
		public const uint GL_PERSPECTIVE_CORRECTION_HINT = 0x0C50, GL_NICEST = 0x1102;
		public const uint GL_AMBIENT = 0x1200, GL_DIFFUSE = 0x1201, GL_SPECULAR = 0x1202, GL_POSITION = 0x1203;
		public const uint GL_SHININESS = 0x1601, GL_SMOOTH = 0x1D01;
		public const uint GL_MODELVIEW = 0x1700, GL_PROJECTION = 0x1701;

		[DllImport(Lib)] public static extern void glShadeModel(uint mode);
		[DllImport(Lib)] public static extern void glClearColor(float r, float g, float b, float a);
		[DllImport(Lib)] public static extern void glClearDepth(double depth);
		[DllImport(Lib)] public static extern void glClear(uint mask);
		[DllImport(Lib)] public static extern void glEnable(uint cap);
		[DllImport(Lib)] public static extern void glDepthFunc(uint func);
		[DllImport(Lib)] public static extern void glHint(uint target, uint mode);
		[DllImport(Lib)] public static extern void glLightfv(uint light, uint pname, float[] param);
		[DllImport(Lib)] public static extern void glMaterialf(uint face, uint pname, float param);
		[DllImport(Lib)] public static extern void glMaterialfv(uint face, uint pname, float[] param);
		[DllImport(Lib)] public static extern void glMatrixMode(uint mode);
		[DllImport(Lib)] public static extern void glLoadIdentity();
		[DllImport(Lib)] public static extern void glPushMatrix();
		[DllImport(Lib)] public static extern void glPopMatrix();
		[DllImport(Lib)] public static extern void glTranslatef(float x, float y, float z);
		[DllImport(Lib)] public static extern void glMultMatrixf(float[] m);
		[DllImport(Lib)] public static extern void glBegin(uint mode);
		[DllImport(Lib)] public static extern void glEnd();
		[DllImport(Lib)] public static extern void glNormal3f(float x, float y, float z);
		[DllImport(Lib)] public static extern void glVertex3f(float x, float y, float z);
		[DllImport(Lib)] public static extern void glFlush();
		// Used by the stand-in itself (OpenGLControl and GLU).
		[DllImport(Lib)] internal static extern void glFinish();
		[DllImport(Lib)] internal static extern void glViewport(int x, int y, int width, int height);
		[DllImport(Lib)] internal static extern void glFrustum(double l, double r, double b, double t, double n, double f);
	}

	// Stand-in for the CsGL OpenGL binding: CSGLView calls some functions through GL.
	public class GL : OpenGL { }

	// Stand-in for the CsGL OpenGL binding: gluPerspective through glFrustum, since Debian's
	// libGLU would call libGL, not OSMesa.
	public class GLU
	{
		public static void gluPerspective(double fovy, double aspect, double zNear, double zFar)
		{
			double ymax = zNear * System.Math.Tan(fovy * System.Math.PI / 360.0);
			OpenGL.glFrustum(-ymax * aspect, ymax * aspect, -ymax, ymax, zNear, zFar);
		}
	}
}
