/*
 * Reads two Int32 bounds from the input bytes and marks each number in that inclusive range that
 * is below 2 or has a divisor from 2 to floor(sqrt(upper)) other than itself. It then writes the
 * unmarked numbers back in ascending order as consecutive Int32 values. A counting pass sizes the
 * result array before a second pass fills it.
 */
using System;
using System.IO;
using TaskComponent;


public class CalculatePrimeTask : IGenericTask
{
	public CalculatePrimeTask()
	{
	}

	public byte[] DoTask(byte[] inputData)
	{

		int i;
		int lower;
		int upper;
		int j;
		int[] numbers;
		int[] factor;
		int Count = 0;
		int Max;
		int primeIndex;
        
		MemoryStream myStream = new MemoryStream(inputData);
		primeIndex = 0;
		BinaryReader br = new BinaryReader(myStream);

		lower = br.ReadInt32();
		upper = br.ReadInt32();
		br.Close();

		numbers = new int[(upper - lower + 1)];
		for (i = 0; i <= numbers.GetUpperBound(0); i++)
		{
			numbers[i] = lower;
			lower++;
		}

		// With upper 30, Max is 5, so 25 gets marked by j=5, while 5 itself is skipped by the
		// numbers[i] != j test.
		Max = (int) System.Math.Floor(System.Math.Sqrt(upper));
		factor = new int[numbers.Length];
		for (i = 0; i <= numbers.GetUpperBound(0); i++)
		{
			if (numbers[i] < 2) factor[i] = 1;
			for (j = 2; j <= Max; j++)
			{
				if ((numbers[i] != j) && ((numbers[i] % j) == 0))
				{
					factor[i] = 1;
				}
			}
		}
		for (i = 0; i <= factor.GetUpperBound(0); i++)
		{
			if (factor[i] == 0)
			{
				Count++;
			}
		}

		// Count comes from the same factor test as the fill loop below, so primeIndex ends exactly
		// at the array length.
		int[] primes = new int[Count];

		for (i = 0; i <= factor.GetUpperBound(0); i++)
		{
			if (factor[i] == 0)
			{
				primes[primeIndex] = numbers[i];
				primeIndex++;
			}
		}

		myStream = new MemoryStream();
		BinaryWriter BW = new BinaryWriter(myStream);

		foreach(int prime in primes)
		{
			BW.Write(prime);
		}
		return myStream.ToArray();

	}
}
