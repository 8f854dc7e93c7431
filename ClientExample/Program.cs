// Example host: does with the camera driver what an astronomy client program does.
using System;
using System.Threading;
using ASCOM.DMKCCD;

namespace ClientExample
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Camera.RegisterASCOM(typeof(Camera));
            try
            {
                Camera camera = new Camera();
                camera.Connected = true;
                Console.WriteLine("Camera: {0}, {1} x {2} pixels of {3:F2} x {4:F2} um",
                    camera.Description, camera.CameraXSize, camera.CameraYSize, camera.PixelSizeX, camera.PixelSizeY);
                camera.NumX = camera.CameraXSize;
                camera.NumY = camera.CameraYSize;
                camera.StartExposure(0.5, true);
                while (!camera.ImageReady)
                {
                    Thread.Sleep(50);
                }
                int[,] image = (int[,])camera.ImageArray;
                long sum = 0;
                foreach (int v in image)
                {
                    sum += v;
                }
                Console.WriteLine("Image: {0} pixels, mean {1:F1}", image.Length, (double)sum / image.Length);
                camera.Connected = false;
            }
            finally
            {
                Camera.UnregisterASCOM(typeof(Camera));
            }
        }
    }
}
