// Stand-in for the Deklarit runtime's data exceptions, which 003's adapters derive their per-table exceptions from.
using System;
using System.Runtime.Serialization;

namespace Deklarit
{
    /// <summary>The row asked for is not in the database.</summary>
    [Serializable]
    public class DataNotFoundException : Exception
    {
        public DataNotFoundException() { }
        public DataNotFoundException(string message) : base(message) { }
        public DataNotFoundException(string message, Exception inner) : base(message, inner) { }
        protected DataNotFoundException(SerializationInfo info, StreamingContext context) : base(info, context) { }
    }

    /// <summary>The row was changed or deleted by someone else since it was read.</summary>
    [Serializable]
    public class DataChangedException : Exception
    {
        public DataChangedException() { }
        public DataChangedException(string message) : base(message) { }
        public DataChangedException(string message, Exception inner) : base(message, inner) { }
        protected DataChangedException(SerializationInfo info, StreamingContext context) : base(info, context) { }
    }

    /// <summary>The row is locked by another transaction.</summary>
    [Serializable]
    public class DataLockedException : Exception
    {
        public DataLockedException() { }
        public DataLockedException(string message) : base(message) { }
        public DataLockedException(string message, Exception inner) : base(message, inner) { }
        protected DataLockedException(SerializationInfo info, StreamingContext context) : base(info, context) { }
    }

    /// <summary>A foreign key of the row names no existing parent row.</summary>
    [Serializable]
    public class ForeignKeyNotFoundException : Exception
    {
        public ForeignKeyNotFoundException() { }
        public ForeignKeyNotFoundException(string message) : base(message) { }
        public ForeignKeyNotFoundException(string message, Exception inner) : base(message, inner) { }
        protected ForeignKeyNotFoundException(SerializationInfo info, StreamingContext context) : base(info, context) { }
    }

    /// <summary>The row cannot be deleted because other rows refer to it.</summary>
    [Serializable]
    public class InvalidDeleteException : Exception
    {
        public InvalidDeleteException() { }
        public InvalidDeleteException(string message) : base(message) { }
        public InvalidDeleteException(string message, Exception inner) : base(message, inner) { }
        protected InvalidDeleteException(SerializationInfo info, StreamingContext context) : base(info, context) { }
    }
}
