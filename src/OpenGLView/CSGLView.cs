using System;
using System.Drawing;
using System.Windows.Forms;
using CsGL.OpenGL;

namespace OpenGLView
{
  public class CSGLView : OpenGLControl
	{
		// initial values for depth buffer, sio we can save memory	
		static byte accumDepth = 0;
		static byte stencilDepth = 0;		
		/// <summary>
		/// Depth and colour buffer sizes in bits; zero disables the accumulation and stencil
		/// buffers.
		/// </summary>
		static byte zDepth = 16;
		static byte colorDepth = 16;

		/// <summary>
		/// Direction, not position, because the fourth component is zero.
		/// </summary>
		static float[] lightPos = new float[] { 0.70f, 0.70f, 1.25f, 0.0f };

		static float[] mat0Ambient = new float[] {0.01f, 0.01f, 0.01f, 1.0f};
		static float[] mat0Diffuse = new float[] {0.65f, 0.05f, 0.20f, 0.6f};
		static float[] mat0Specular = new float[] {0.5f, 0.5f, 0.5f, 1.0f};
		static float mat0Shine = 20.0f;
        
		static float[] mat1Ambient = new float[] {0.01f, 0.01f, 0.01f, 1.0f};
		static float[] mat1Diffuse = new float[] {0.05f, 0.7f, 0.20f, 0.8f};
		static float[] mat1Specular = new float[] {0.5f, 0.5f, 0.5f, 1.0f};
		static float mat1Shine = 20.0f;

		static float angle = 0.0f;
		/// <summary>
		/// angle and step are not read.
		/// </summary>
		static float step = 1.35f;

		static float majorRadius = 0.6f;
		static float minorRadius = 0.2f;
		static int numMajor = 32;
		static int numMinor = 24;
		static fvector[] vertices;
		static fvector[] normals;

		public float m_XAxis;
		public float m_YAxis;
		public float m_ZAxis;

		public CSGLView()
		{
			Precalculate();    
            // Default looks along +y; a zero vector for all three axes would give no direction for
            // multLookAt.
            m_YAxis = 1.0F;
		}


		internal struct fvector
		{
			public float x, y, z;
		}

        private void Precalculate()
		{
			// Each major segment is one triangle strip of numMinor+1 rings of two vertices; with
			// 32 and 24 that is 32*25*2 = 1600 entries, read back in the same order by glDraw.
			vertices = new fvector[numMajor * (1 + numMinor) * 2];
			normals = new fvector[vertices.Length];

            double TWOPI = 2.0 * Math.PI;

            float minorIncr = (float)(TWOPI / numMinor);
            float majorIncr = (float)(TWOPI / numMajor);

			float a1, a2;
			float c0, c1, s0, s1;
            fvector N0, N1, v0, v1;
			int v = 0;

            
			for (int i = numMajor; ((i -= 1) >= 0); ) {
				// compute current #1 segment's
				// coordinates
				a1 = i * majorIncr;
				a2 = a1 + majorIncr;

				s0 = (float)Math.Sin(a1);
				c0 = (float)Math.Cos(a1);
				s1 = (float)Math.Sin(a2);
				c1 = (float)Math.Cos(a2);

				// numMinor+1 steps so the strip closes: j = numMinor gives t = 2π, repeating the j
				// = 0 position.
				for (int j = numMinor + 1; ((j -= 1) >= 0); ) {
					// determine minor circle vertices position and 
					// normal, precalculate circle radius (yes, j
					// needs to be 1 step ahead)
					float t = j * minorIncr;
					float s = (float)Math.Sin(t);
					float ct = (float)Math.Cos(t);
					float d = (minorRadius * ct) + majorRadius;
					float z = minorRadius * s;

					N0.x = ct * c0;
					N0.y = ct * s0;
					// Equals s, so each normal's length is sqrt(ct²(c²+s²)+s²) = 1; normalisation
					// is needed neither here nor per frame.
					N0.z = z / minorRadius;
					N1.x = ct * c1;
					N1.y = ct * s1;
					N1.z = N0.z;

					v0.x = d * c0;
					v0.y = d * s0;
					v0.z = z;
					v1.x = d * c1;
					v1.y = d * s1;
					v1.z = z;

					normals[v] = N0;
					vertices[v++] = v0;
					normals[v] = N1;
					vertices[v++] = v1;
				}
			}
		}

		// Applies the front-face properties of material 0
		// or material 1
		static void SelectMaterial(int matNum) {
			// Only front faces get these properties, so the torus's inner faces keep default
			// material.
			GL.glMaterialfv(GL.GL_FRONT, GL.GL_AMBIENT, 
				(matNum == 0) ? mat0Ambient : mat1Ambient);
			GL.glMaterialfv(GL.GL_FRONT, GL.GL_DIFFUSE,
				(matNum == 0) ? mat0Diffuse : mat1Diffuse);
			GL.glMaterialfv(GL.GL_FRONT, GL.GL_SPECULAR,
				(matNum == 0) ? mat0Specular : mat1Specular);
			OpenGL.glMaterialf(GL.GL_FRONT, GL.GL_SHININESS,
				(matNum == 0) ? mat0Shine : mat1Shine);
		}

		protected override void InitGLContext()
		{
			// light model properties
			OpenGL.glShadeModel(OpenGL.GL_SMOOTH);

			// background color
			OpenGL.glClearColor(0f, 0f, 0f, 0.5f);

			// initial depth buffer configuration
			OpenGL.glClearDepth(1);
			OpenGL.glEnable(OpenGL.GL_DEPTH_TEST);
			// LEQUAL lets fragments at equal depth to the cleared value 1 still draw.
			OpenGL.glDepthFunc(OpenGL.GL_LEQUAL);
			OpenGL.glHint(OpenGL.GL_PERSPECTIVE_CORRECTION_HINT, OpenGL.GL_NICEST);
          
			// w = 0 makes this a directional light; the position is transformed by the modelview
			// matrix current at this call.
			GL.glLightfv(  OpenGL.GL_LIGHT0, OpenGL.GL_POSITION, lightPos );
			OpenGL.glEnable(OpenGL.GL_LIGHTING);
			OpenGL.glEnable(OpenGL.GL_LIGHT0);
		}

		protected override void OnSizeChanged(EventArgs e)
		{
			base.OnSizeChanged (e);
      
			// reconfigure Perspective window
			OpenGL.glMatrixMode(OpenGL.GL_PROJECTION); 
			OpenGL.glLoadIdentity();

			// perspective projection using the control's aspect ratio
			GLU.gluPerspective(45,(((double)Size.Width)/((double) Math.Max(Size.Height, 1))),0.1,100.0);


			//  reset scene configuration
			OpenGL.glMatrixMode(OpenGL.GL_MODELVIEW); 
			OpenGL.glLoadIdentity();
		}

		// Like gluLookAt, this builds the viewing matrix and
		// multiplies it onto the current matrix
		static void    multLookAt(
							float eyex, float eyey, float eyez, 
							float atx, float aty, float atz, 
							float upx, float upy, float upz) 
		{
			float[]    m = new float[16];

			Vector3 w = new Vector3();
			Vector3 u = new Vector3();
			Vector3 v = new Vector3();

			// eye position is defined by axes u,v,w, origin of 
			// eyex, eyey, eyez

			v[0] = atx - eyex;
			v[1] = aty - eyey;
			v[2] = atz - eyez;
			v.Normalize();
			u[0] = upx;
			u[1] = upy;
			u[2] = upz;
			
			// cross product of v x up gets u
			u = Vector3.CrossProduct(v,u);
			u.Normalize();
			// cross product of u x v gets actual up
			w = Vector3.CrossProduct(u,v);
			// The third row holds the negated view direction, since OpenGL's camera looks down -z.
			v *= -1;
			m[0] = (float)u.X; m[4] = (float)u.Y; m[8] = (float)u.Z;
			m[1] = (float)w.X; m[5] = (float)w.Y; m[9] = (float)w.Z;
			m[2] = (float)v.X; m[6] = (float)v.Y; m[10] = (float)v.Z;
			m[3] = m[7] = m[11] = 0;
			// The eye position is written into the translation slots of the column-major matrix.
			m[12] = eyex; m[13] = eyey; m[14] = eyez; m[15] = 1;

			GL.glMultMatrixf(m);
		}

		// subroutine to perform the actual color buffer drawing
		public override void glDraw()
		{    
			//  vertex and normal counters
			int v = 0,n = 0;		
			
			// clear display buffers
			OpenGL.glClear(OpenGL.GL_COLOR_BUFFER_BIT | OpenGL.GL_DEPTH_BUFFER_BIT);

			// push/pop matrix save a bit of fp equipement
			OpenGL.glPushMatrix();

			// select and reset viewing transformation matrix
			OpenGL.glMatrixMode(OpenGL.GL_MODELVIEW); 

			// default view is 2 units backwards along z axis, looking at (0,0,0)
			OpenGL.glTranslatef(0,0,-2);

			// The eye sits at the origin of the translated frame; the look-at point is the public
			// axis fields, with +z as up. A zero look direction, or one parallel to +z, makes the
			// cross product zero and the normalised vectors undefined.
			multLookAt(0,0,0,
				m_XAxis, m_YAxis, m_ZAxis,
				0.0f,0.0f,1.0f);

			for ( int i = numMajor; ((i -= 1) >= 0); ) {
				// Parity of the segment, combined with the parity of j below, flips the material
				// on both axes of the surface.
				int matNum = i & 1;
				OpenGL.glBegin(OpenGL.GL_TRIANGLE_STRIP);

				for (int j = numMinor + 1; ((j -= 1) >= 0); ) {
					// alternate the material to get a checkerboard
					SelectMaterial(matNum ^ j & 1);
					// n and v advance together, two per ring, matching the pairs written in
					// Precalculate.
					fvector normal = normals[n++];
					fvector vertex = vertices[v++];
					OpenGL.glNormal3f(normal.x, normal.y, normal.z);
					OpenGL.glVertex3f(vertex.x, vertex.y, vertex.z);

					normal = normals[n++];
					vertex = vertices[v++];

					OpenGL.glNormal3f(normal.x, normal.y, normal.z);
					OpenGL.glVertex3f(vertex.x, vertex.y, vertex.z);
					}
				OpenGL.glEnd();
			}  // ready for the next segment

			// sets state back to its default
			OpenGL.glPopMatrix();

			// ask to execute this based on best method available (buffer for specific OS or single direct communication to GPU)
			OpenGL.glFlush();
        }
	}
}
