/*
 * Passes 16-bit image frames from a writer calling Update to a reader calling GetImage,
 * alternating between two buffers under one lock.
 */
namespace DotNetExample;

public class FastImage
{
	int x, y, w, h;
	int binx, biny;
	public ushort[] pixels;

	unsafe public void Set(int x, int y, int w, int h, int binx, int biny, nint imageBuffer)
	{
		this.x = x;
		this.y = y;
		this.w = w;
		this.h = h;
		this.binx = binx;
		this.biny = biny;
		pixels = new ushort[w * h];
		ushort* ptr = (ushort*)imageBuffer;
		// Copies w*h values, so imageBuffer must hold at least that many; each call makes a fresh
		// array, so one already returned is not overwritten.
		for (int i = 0, iMax = w * h; i < iMax; i++)
			pixels[i] = *ptr++;
	}
}

public class FastModeManager
{
	private bool update, updated;
	private FastImage one, two, current;
	private object padlock;

	public FastModeManager()
	{
		one = new FastImage();
		two = new FastImage();
		current = new FastImage();
		padlock = new object();
	}

	public void Update(int x, int y, int w, int h, int binx, int biny, nint imageBuffer)
	{
		lock (padlock)
		{
			// The first call fills two and sets update true; the next fills one.
			current = update ? one : two;
			current.Set(x, y, w, h, binx, biny, imageBuffer);
			update = !update;
			updated = true;
		}
	}

	public ushort[] GetImage()
	{
		lock (padlock)
		{
			// Each frame is returned once; a second call before the next Update gets null.
			if (updated)
			{
				updated = false;
				return (current.pixels);
			}
			else
				return (null);
		}
	}
}
