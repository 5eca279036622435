using System;

namespace Recipe_7_13
{
	public class Worker
	{
		// Set by a pool thread and polled by Main in a loop, so every read must see the latest value.
		volatile bool _IsCompleted;
		public Worker()
		{}
	public bool IsCompleted
	{
		get
		{
			return (_IsCompleted);
		}
	}
	public void DoWork(object state)
	{
		_IsCompleted = false;
		Delay(10);
		_IsCompleted = true;
	}
	private int Delay(int seconds)
	{
		DateTime StartTime = DateTime.Now;
		TimeSpan Span;
		// Spins rather than sleeps, so the pool thread stays occupied for the whole delay.
		do
		{
			Span = DateTime.Now.Subtract(StartTime);
		}
		while (!(Span.TotalSeconds >= seconds));
		return seconds;
		}
	}
}
