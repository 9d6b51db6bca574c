using GrapeCity.Enterprise.Data.DataEngine;
using System;
using System.Runtime.Serialization;

namespace GrapeCity.Enterprise.Data.DataEngine
{
	/// <summary>
	/// Exceptions related to data processing.
	/// </summary>
	[Serializable]
	public class DataEngineException : Exception
	{
		/// <summary>
		/// The constructors are internal, so only this assembly raises these errors; outside code
		/// can catch them but not create them.
		/// </summary>
		internal DataEngineException()
			: base()
		{
		}

		internal DataEngineException(string message)
			: base(message)
		{
		}

		internal DataEngineException(string message, Exception inner)
			: base(message, inner)
		{
		}
#pragma warning disable 612

		/// <summary>
		/// Initializes a new instance of <see cref="DataEngineException"/> class using <paramref name="info"/> and <paramref name="context"/>.
		/// </summary>
		/// <param name="info">The serialization info.</param>
		/// <param name="context">The streaming context.</param>
		protected DataEngineException(SerializationInfo info, StreamingContext context) : base(info, context)
		{
		}

#pragma warning restore 612
	}

	/// <summary>
	/// Thrown if the DataEngine definition is invalid.
	/// </summary>
	[Serializable]
	public class InvalidDefinitionException : DataEngineException
	{
		/// <inheritdoc />
		internal InvalidDefinitionException() : base()
		{
		}

		/// <inheritdoc />
		internal InvalidDefinitionException(string message) : base(message)
		{
		}

		/// <inheritdoc />
		internal InvalidDefinitionException(string message, Exception inner) : base(message, inner)
		{
		}
#pragma warning disable 612

		/// <summary>
		/// Initializes a new instance of <see cref="InvalidDefinitionException"/> class using <paramref name="info"/> and <paramref name="context"/>.
		/// </summary>
		/// <param name="info">The serialization info.</param>
		/// <param name="context">The streaming context.</param>
		protected InvalidDefinitionException(SerializationInfo info, StreamingContext context) : base(info, context)
		{
		}

#pragma warning restore 612
	}
}
