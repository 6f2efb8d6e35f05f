/*
 * Holds a three-component double vector with index access, in-place normalisation, cross product
 * and scaling, which multLookAt uses to build the camera basis from the view and up directions.
 */
using System;

namespace OpenGLView
{
	/// <summary>
	/// Three-component vector with what multLookAt needs.
	/// </summary>
	public class Vector3
	{
		public double X, Y, Z;

		public double this[int i]
		{
			get { return i == 0 ? X : i == 1 ? Y : i == 2 ? Z : throw new IndexOutOfRangeException(); }
			set { if (i == 0) X = value; else if (i == 1) Y = value; else if (i == 2) Z = value; else throw new IndexOutOfRangeException(); }
		}

		public void Normalize()
		{
			// A zero vector gives len 0, so every component becomes NaN (0/0).
			double len = Math.Sqrt(X * X + Y * Y + Z * Z);
			X /= len; Y /= len; Z /= len;
		}

		public static Vector3 CrossProduct(Vector3 a, Vector3 b)
		{
			return new Vector3 { X = a.Y * b.Z - a.Z * b.Y, Y = a.Z * b.X - a.X * b.Z, Z = a.X * b.Y - a.Y * b.X };
		}

		public static Vector3 operator *(Vector3 a, double s)
		{
			return new Vector3 { X = a.X * s, Y = a.Y * s, Z = a.Z * s };
		}
	}
}
