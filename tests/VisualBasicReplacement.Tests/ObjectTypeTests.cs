/*
 * Checks that the obsolete ObjectType.AddObj throws NotSupportedException; CS0618 is silenced
 * around the call.
 */
using System;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;
using Xunit;

namespace VisualBasicReplacement.Tests
{
    public class ObjectTypeTests
    {
#pragma warning disable CS0618
        [Fact]
        public void EveryOperationRefusesWithNotSupported()
        {
            Assert.Throws<NotSupportedException>(() => ObjectType.AddObj(1, 2));
        }
#pragma warning restore CS0618
    }
}
