/*
 * Implements the shared service by copying the names from Enum.GetNames into an ArrayList sized to
 * hold exactly that many items.
 */
using System;
using System.Collections.Generic;
using System.Collections;

using MimeRia.Infrastructure.Interface;

namespace MimeRia.Infrastructure.Module.Services
{
	public class SharedBusinessService : ISharedBusinessService     
	{
		#region Public Properties
		/// <summary>
		/// Passing a type that is not an enum makes Enum.GetNames throw an ArgumentException.
		/// </summary>
		public ArrayList GetEnumAsCollection(Type enumType)
		{
			ArrayList list = new ArrayList(Enum.GetNames(enumType).Length);
			list.AddRange(Enum.GetNames(enumType));
			return list;
		}
		#endregion
	}
}
