// Stand-in for the Microsoft Scripting Runtime (scrrun.dll) Scripting.Dictionary.
using System.Collections.Generic;
using System.Linq;

namespace Scripting
{
	/// <summary>
	/// A keyed collection of any values, keys compared in binary mode, kept in the order added.
	/// </summary>
	public class Dictionary
	{
		private readonly List<object> keys = new List<object>();
		private readonly Dictionary<object, object> items = new Dictionary<object, object>();

		public int Count
		{
			get { return keys.Count; }
		}

		/// <summary>
		/// Reading a missing key adds it with an empty value, as the Scripting Runtime does.
		/// </summary>
		public object this[object Key]
		{
			get
			{
				if (!items.ContainsKey(Key)) Add(Key, null);
				return items[Key];
			}
			set
			{
				if (!items.ContainsKey(Key)) keys.Add(Key);
				items[Key] = value;
			}
		}

		public void Add(object Key, object Item)
		{
			items.Add(Key, Item);
			keys.Add(Key);
		}

		public bool Exists(object Key)
		{
			return items.ContainsKey(Key);
		}

		public object[] Keys()
		{
			return keys.ToArray();
		}

		public object[] Items()
		{
			return keys.Select(k => items[k]).ToArray();
		}

		public void Remove(object Key)
		{
			if (!items.Remove(Key)) throw new KeyNotFoundException("Element not found");
			keys.Remove(Key);
		}

		public void RemoveAll()
		{
			keys.Clear();
			items.Clear();
		}
	}
}
