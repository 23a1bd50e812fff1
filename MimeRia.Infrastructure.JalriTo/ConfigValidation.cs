/*
 * Wraps one DataRow as a ConfigValidation entity and stores the row it is given.
 */
using System.Data;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	public class ConfigValidation : ConfigValidationOrmTemplate
	{
		internal ConfigValidation(DataManager dataContext, DataRow ROW) : base(dataContext, ROW)
		{
			row = ROW;

			
		}
	}
}
