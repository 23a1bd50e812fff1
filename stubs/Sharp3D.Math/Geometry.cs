// Stand-in for Sharp3D.Math: the single-precision vector, its list and the polygon that holds the corners.
using System.Collections.Generic;

namespace Sharp3D.Math.Core
{
    public struct Vector3F
    {
        public float X, Y, Z;
        public Vector3F(float x, float y, float z) { X = x; Y = y; Z = z; }
    }

    public class Vector3FArrayList : List<Vector3F> { }
}

namespace Sharp3D.Math.Geometry3D
{
    using Sharp3D.Math.Core;

    public class Polygon
    {
        public Polygon(Vector3FArrayList points) { Points = new Vector3FArrayList(); Points.AddRange(points); }
        public Vector3FArrayList Points { get; }
    }
}
