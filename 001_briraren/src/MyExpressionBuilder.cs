/*
 * Derives from ASP.NET's ExpressionBuilder for expressions bound to page properties. Evaluating an
 * expression at run time is handed straight to the base class, and a static helper gives back the
 * expression text as it was passed in.
 */
using System;
using System.CodeDom;
using System.Web.Compilation;
using System.Web.UI;

namespace briraren
{
    public class MyExpressionBuilder : ExpressionBuilder
    {
        public MyExpressionBuilder()
        {
        }
        
        public override CodeExpression GetCodeExpression(
            BoundPropertyEntry entry, 
            object parsedData, 
            ExpressionBuilderContext context)
        {
            return null;
        }
        
        public override object EvaluateExpression(
            object target, 
            BoundPropertyEntry entry, 
            object parsedData, 
            ExpressionBuilderContext context)
        {
            return base.EvaluateExpression(target, entry, parsedData, context);
        }
        
        /// <summary>
        /// Returns the expression string itself, so "abc" yields "abc" whatever target type or
        /// entry name is passed.
        /// </summary>
        public static object GetData(string expression, Type targetType, string entryName)
        {
            return expression;
        }
    }
}
