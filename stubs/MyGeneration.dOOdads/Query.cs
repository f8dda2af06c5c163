// Working replacement of the MyGeneration dOOdads runtime, written from the project's call sites:
// the where/aggregate parameters that the generated clauses hand to the entity's Query.
using System.Collections.Generic;
using System.Data;

namespace MyGeneration.dOOdads
{
    public class WhereParameter
    {
        public enum Operand { Equal }

        public WhereParameter(string column, IDataParameter parameter) : this(column, parameter, Operand.Equal) { }

        public WhereParameter(string column, IDataParameter parameter, Operand operand)
        {
            Column = column;
            Parameter = parameter;
            Operator = operand;
        }

        public string Column { get; }
        public IDataParameter Parameter { get; }
        public Operand Operator { get; }
    }

    public class AggregateParameter
    {
        public AggregateParameter(string column, IDataParameter parameter)
        {
            Column = column;
            Parameter = parameter;
        }

        public string Column { get; }
        public IDataParameter Parameter { get; }
    }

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
