// Working replacement of the MyGeneration dOOdads runtime, written from the project's call sites:
// the where/aggregate parameters that the generated clauses hand to the entity's Query.
using System.Collections.Generic;
using System.Data;

namespace MyGeneration.dOOdads
{
    public class WhereParameter
    {
        /// <summary>
        /// This stub's Operand has only Equal. dOOdads' WhereParameter.Operand also offers
        /// comparisons such as NotEqual, GreaterThan and Like.
        /// </summary>
        public enum Operand { Equal }

        public WhereParameter(string column, IDataParameter parameter) : this(column, parameter, Operand.Equal) { }

        public WhereParameter(string column, IDataParameter parameter, Operand operand)
        {
            _column = column;
            _parameter = parameter;
            _operand = operand;
        }

        private readonly string _column;
        private readonly IDataParameter _parameter;
        private readonly Operand _operand;
    }

    public class AggregateParameter
    {
        public AggregateParameter(string column, IDataParameter parameter)
        {
            _column = column;
            _parameter = parameter;
        }

        private readonly string _column;
        private readonly IDataParameter _parameter;
    }

    /// <summary>
    /// This stub only collects and clears parameters and has no Load. In dOOdads, the entity's
    /// Query builds and runs a SELECT from them.
    /// </summary>
    public class EntityQuery
    {
        private readonly List<WhereParameter> _where = new List<WhereParameter>();
        private readonly List<AggregateParameter> _aggregate = new List<AggregateParameter>();

        public void AddWhereParemeter(WhereParameter where) { _where.Add(where); }
        public void AddAggregateParameter(AggregateParameter aggregate) { _aggregate.Add(aggregate); }
        public void FlushWhereParameters() { _where.Clear(); }
        public void FlushAggregateParameters() { _aggregate.Clear(); }
    }
}
