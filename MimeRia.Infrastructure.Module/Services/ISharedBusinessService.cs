/*
 * Contract for a shared helper that lists the member names of an enum type.
 */
using System;

using System.Collections;

namespace MimeRia.Infrastructure.Module.Services
{
	public interface ISharedBusinessService
	{
		ArrayList GetEnumAsCollection(Type enumType);
	}
}
