// Stand-in for the DevExpress library: DevExpress.DataAccess.Expression.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess
{
    public class Expression
    {
        public Expression() { }
        public Expression(string expressionString) : this(expressionString, typeof(object)) { }
        public Expression(string expressionString, Type resultType) { ExpressionString = expressionString; ResultType = resultType; }
        public string ExpressionString { get; set; }
        public Type ResultType { get; set; }
        public override string ToString() { return ExpressionString; }
    }
}
