/*
 * Copies an untyped IList into a new List<T> built by reflection, so that later code gets a typed
 * list. One overload takes T from the first element's runtime type, and the other takes it from a
 * given Type. Both return the input list itself when it is empty.
 */
using System;
using System.Collections.Generic;
using System.Collections;

namespace Dramelio.Data.Common
{
    public static class ListExtension
    {
        /// <summary>
        /// 对象类型转换，请注意，这里会重新生成一个新的类型化的List对象
        /// 非类型化的List，不能进行数据化操作，所以要将用反射 转换成类型化的List对象
        /// </summary>
        /// <returns>The auto cast.</returns>
        /// <param name="list">List.</param>
        public static IList AutoCast(this IList list)
        {
            if (list == null)
                throw new ArgumentNullException("list");
            
            ////如果没有元素
            if (list.Count == 0)
                return list;
            
            ////如果List[0]为null，返回当前的list对象
            if (list[0] == null)
                return list;

            // The element type comes from the first element only: for example, [3, 5] gives
            // List<int>, and a later string element would make the typed Add throw.
            Type type = list[0].GetType();

            //类型通过MakeGenericType来获取List<type>类型
            Type bclType = typeof(List<>).MakeGenericType(new Type[] {type});

            //反射创建一个类型化的List<>对象
            IList newList = (IList)Activator.CreateInstance(bclType, new object[] { list.Count });

            //将原有list对象中的元素放入新对象中
            foreach (object n in list)
            {
                // Adding through IList to a List<T> checks each element against T; the list was
                // created with list.Count as its starting capacity.
                newList.Add(n);
            }
            // The result is a new list, so adding or removing items does not change the input.
            return newList;
        }

        /// <summary>
        /// 对象类型转换，请注意，这里会重新生成一个新的类型化的List对象
        /// 非类型化的List，不能进行数据化操作，所以要将用反射 转换成类型化的List对象
        /// </summary>
        /// <returns>The auto cast.</returns>
        /// <param name="list">List.</param>
        /// <param name="type">Type.</param>
        public static IList AutoCast(this IList list,Type type)
        {
            if (list == null)
                throw new ArgumentNullException("list");

            ////如果没有元素
            if (list.Count == 0)
                return list;

            //类型通过MakeGenericType来获取List<type>类型
            Type bclType = typeof(List<>).MakeGenericType(new Type[] { type });

            //反射创建一个类型化的List<>对象
            IList newList = (IList)Activator.CreateInstance(bclType, new object[] { list.Count });

            //将原有list对象中的元素放入新对象中
            foreach (object n in list)
            {
                // This overload has no first-element null check, so nulls are added as they are,
                // which List<T> accepts only when T can hold null.
                newList.Add(n);
            }
            return newList;
        }
    }
}
