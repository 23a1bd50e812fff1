using System;
using System.Collections;
using MimeRia.Infrastructure.JalriTo;


namespace MimeRia.Infrastructure.Interface
{
   /// <summary>
   /// gets the count of the items in an arraylist which matches a specific value .
   /// </summary>
   public class AdvancedList :ArrayList
   {
      /// <summary>
      /// Counts items equal to the value using each item's Equals, so a null item in the list
      /// throws when reached.
      /// </summary>
      public int GetCount(object value)
      {
         int count = 0;

         foreach(object obj in this)
         {
            if(obj.Equals(value))
            {
               count++;
            }
         }

         return count;
      }

      /// <summary>
      /// Convert the object[] to AdvancedList
      /// </summary>
      /// <param name="array">The object[]</param>
      public static AdvancedList ConvertToAdvancedList(object[] array)
      {
         AdvancedList al = new AdvancedList();

         foreach(object obj in array)
         {
            al.Add(obj);
         }

         return al;
      }
   }
}
