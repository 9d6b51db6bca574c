/*
 * Keeps a set of public static signatures for object-typed arithmetic, bitwise, shift, negation
 * and comparison operations, each of which ignores its arguments and throws NotSupportedException
 * carrying the single private message constant at the end of the class. No state is shared and no
 * call order matters, since no member ever returns. The methods exist only to satisfy references
 * by name and signature, so renaming a member, changing a parameter or return type, or removing
 * one would stop existing callers from binding to it.
 */
using System;

namespace GrapeCity.Enterprise.Data.VisualBasicReplacement
{
    /// <summary>
    /// Obsolete compatibility stub.
    /// <para>
    /// <b>Do not use.</b> Every public member throws <see cref="NotSupportedException"/>.
    /// The class and its members are retained only so that assemblies compiled against
    /// earlier versions keep loading.
    /// </para>
    /// </summary>
    [Obsolete("A stub class containing no logic. Retained for backward compatibility. Do not use it.")]
    public sealed class ObjectType
    {
        #region Arithmetic Operators

        /// <summary>
        /// Passing false as the second Obsolete argument makes callers get a compiler warning
        /// rather than an error, so their code still builds and fails only when the call runs; the
        /// same holds for the identical attribute on every member below.
        /// </summary>
        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object AddObj(object o1, object o2)
        {
            // The throw happens before anything touches o1 or o2, so null, boxed values of any
            // type and mismatched operand types all end in the same NotSupportedException.
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object SubObj(object o1, object o2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object NegObj(object obj)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object MulObj(object o1, object o2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object IDivObj(object o1, object o2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object DivObj(object o1, object o2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object ModObj(object o1, object o2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object PowObj(object obj1, object obj2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        /// <summary>
        /// The optional IsAdd default of false is compiled into each caller's call site, so the
        /// parameter and its default must stay as they are; the TypeCode return type is part of the
        /// signature even though no value is ever returned.
        /// </summary>
        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static TypeCode GetWidestType(object obj1, object obj2, bool IsAdd = false)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object ShiftLeftObj(object o1, int amount)
        {
            // amount is never read, so negative or out-of-range shift counts raise the same
            // exception as any other input.
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object ShiftRightObj(object o1, int amount)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object BitAndObj(object obj1, object obj2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object BitOrObj(object obj1, object obj2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object BitXorObj(object obj1, object obj2)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        /// <summary>
        /// Despite the int return type, no comparison result is produced; TextCompare is ignored,
        /// and equal or null operands throw just like unequal ones.
        /// </summary>
        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static int ObjTst(object o1, object o2, bool TextCompare)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        [Obsolete("ObjectType is no longer implemented and is kept only for binary compatibility. Every member throws NotSupportedException.", false)]
        public static object NotObj(object obj)
        {
            throw new NotSupportedException(NotImplementedMessage);
        }

        #endregion

        /// <summary>
        /// This private constant is shared by all sixteen methods, so editing this text changes the
        /// message of every thrown exception at once; being private, it is not inlined into other
        /// assemblies.
        /// </summary>
        private const string NotImplementedMessage = "ObjectType is no longer implemented. It is retained only so that assemblies compiled against earlier versions keep loading; it must not be called.";
    }
}
