# Generator of the slab-on-grade tables J1_1.bts..J1_11.bts and J2_1.bts..J2_6.bts that pole_Activated
# (TALDELIX/pole.2.vb) reads and ToolStripButton4_Click (TALDELIX/pole.5.vb) looks up.
#
# Where the numbers come from: the classical solution for an infinite elastic plate on a Winkler base
# (Hertz; Westergaard), computed here, not copied from any table. With l = (D/Ks)^(1/4), the deflection
# under a point force P at distance r is w = -P l^2/(2 pi D) kei(r/l) (kei: Kelvin function), and the
# moments follow from M = -D (w,vv + nu w,uu); nu = 0.2 as pole.5.vb uses (12*(1-0.2^2) = 11.52).
# Every value written is 1000*M/P (M per unit width, P the load), since pole.5.vb adds table*P*0.001.
#
# Layout (as pole.2.vb reads it): one line per row, comma separated. Line 0 is a corner (unused) and the
# grid of the second argument xi2; every other line starts with its xi1 value, followed by the values
# for each xi2. J1 lines have 7 fields; J2_1..J2_5 have 7; J2_6 has 10. All arguments are sizes or
# distances divided by l.
#
# J2_t: moment at the centre of a load P spread uniformly over a rectangle xi1*l by xi2*l, in the
#   direction of the xi2 side (the moment that bends the plate across that side). pole.5.vb looks it up
#   with (longer side, shorter side), and once more with (longer, longer). The tables are tried in turn
#   and one is taken only when both arguments lie inside its grids, so the xi2 grids follow on from one
#   table to the next (J2_1 from 0.01 to 0.15 ... J2_6 from 5.5 to 12.2) and every xi1 grid runs from
#   the table's first xi2 to 12.2 (the cap pole.5.vb puts on both). Loads under 0.01*l add nothing.
#   The moment comes from integrating the point-force field over the rectangle: in polar coordinates
#   about the centre the radial integral is closed (kei and kei'), the angular one is numeric.
# J1_t: moment at a point offset xi1*l along x and xi2*l along y from a point force P, the moment
#   M_yy that bends the plate along y (pole.5.vb takes it for My, and for Mx with the offsets swapped).
#   xi2 grids follow on from table to table (0..0.1, 0.1..0.25, ... 4..6, 6..10), xi1 grids run from 0
#   to 10 (J1_11: to 6, since pole.5.vb skips offsets over 6 in both directions). At the origin, where
#   the moment is unbounded, J1_1 holds the mean of M_xx and M_yy at half its first grid step.
#
# Checks printed at the end: the centre deflection under a point force, 8*sqrt(Ks*D)*w/P = 1, and the
# centre moment of a small circle of radius c against Westergaard's P(1+nu)/(4 pi)(ln(2l/c)+0.5-gamma).
# Plain Python 3, no packages: python3 bts_gen.py writes the files beside this script.
import cmath, math, os

NU = 0.2
E4 = cmath.exp(1j * math.pi / 4)


def kelvin(x):
    # ker x + i kei x = K0(x e^(i pi/4)); K0(z) = integral of exp(-z cosh t), K1(z) = of cosh t exp(-z cosh t),
    # by the trapezoid rule (the integrand is analytic, so it converges fast). Returns ker, kei, kei'.
    z = x * E4
    h = 0.05
    n = int(math.acosh(max(1.0, 60.0 / (x * math.sqrt(0.5)))) / h) + 2
    s0 = s1 = 0.5 * cmath.exp(-z)
    for k in range(1, n + 1):
        c = math.cosh(k * h)
        f = cmath.exp(-z * c)
        s0 += f
        s1 += c * f
    return (s0 * h).real, (s0 * h).imag, (-E4 * s1 * h).imag


def m_point(x, y):
    # M_yy/P at (x, y) from a unit force at the origin (lengths in l)
    r = math.hypot(x, y)
    ker, kei, kp = kelvin(r)
    c2, s2 = (x / r) ** 2, (y / r) ** 2
    return ((ker - kp / r) * (s2 + NU * c2) + kp / r * (c2 + NU * s2)) / (2 * math.pi)


def simpson(f, a, b, eps, fa, fm, fb, whole, depth):
    m = (a + b) / 2
    flm, frm = f((a + m) / 2), f((m + b) / 2)
    left, right = (m - a) / 6 * (fa + 4 * flm + fm), (b - m) / 6 * (fm + 4 * frm + fb)
    if depth <= 0 or abs(left + right - whole) <= 15 * eps:
        return left + right + (left + right - whole) / 15
    return simpson(f, a, m, eps / 2, fa, flm, fm, left, depth - 1) + simpson(f, m, b, eps / 2, fm, frm, fb, right, depth - 1)


def integral(f, a, b, eps=1e-9):
    fa, fm, fb = f(a), f((a + b) / 2), f(b)
    return simpson(f, a, b, eps, fa, fm, fb, (b - a) / 6 * (fa + 4 * fm + fb), 40)


def m_rect(a, b):
    # M_vv/P at the centre of a rectangle a (along u) by b (along v) under a uniform load of total P
    def ang(t):
        c, s = math.cos(t), math.sin(t)
        r = min(a / (2 * c) if c > 1e-12 else 1e30, b / (2 * s) if s > 1e-12 else 1e30)
        kei, kp = (0.0, 0.0) if r > 40 else kelvin(r)[1:]
        # integrals from 0 to r of kei''(p) p dp and of kei'(p) dp
        i1, i2 = r * kp - kei - math.pi / 4, kei + math.pi / 4
        return ((s * s + NU * c * c) * i1 + (c * c + NU * s * s) * i2) / (2 * math.pi)
    ts = math.atan2(b, a)
    return 4 / (a * b) * (integral(ang, 0, ts) + integral(ang, ts, math.pi / 2))


def fmt(v):
    s = '%.5f' % v
    # pole.2.vb reads a J2 zero as -1, so a value never rounds to 0
    return s if float(s) != 0 else '%.12f' % v


def write(name, cols, rows, fn):
    with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), name), 'w', newline='\r\n') as f:
        f.write(','.join(['0'] + ['%g' % c for c in cols]) + '\n')
        for r in rows:
            f.write(','.join(['%g' % r] + [fmt(1000 * fn(r, c)) for c in cols]) + '\n')


# J2: one xi1 grid of 39 values; table t uses its tail from the table's first xi2
H = [0.01, 0.02, 0.03, 0.05, 0.07, 0.1, 0.15, 0.2, 0.25, 0.3, 0.35, 0.4, 0.5, 0.6, 0.7, 0.8, 0.9, 1.0, 1.2, 1.4,
     1.6, 1.8, 2.0, 2.25, 2.5, 2.75, 3.0, 3.5, 4.0, 4.5, 5.0, 5.5, 6.0, 7.0, 8.0, 9.0, 10.0, 11.0, 12.2]
J2 = [([0.01, 0.02, 0.03, 0.05, 0.1, 0.15], 0), ([0.15, 0.2, 0.25, 0.3, 0.4, 0.5], 6),
      ([0.5, 0.6, 0.7, 0.8, 1.0, 1.2], 12), ([1.2, 1.4, 1.6, 1.8, 2.0, 2.5], 18),
      ([2.5, 3.0, 3.5, 4.0, 5.0, 5.5], 24), ([5.5, 6.0, 6.5, 7.0, 8.0, 9.0, 10.0, 11.0, 12.2], 31)]
for t, (cols, first) in enumerate(J2):
    write('J2_%d.bts' % (t + 1), cols, H[first:], m_rect)

# J1: xi2 ranges per table; xi1 rows graded towards 0, as many as pole.2.vb reads
J1 = [(0, 0.1), (0.1, 0.25), (0.25, 0.5), (0.5, 0.8), (0.8, 1.2), (1.2, 1.7), (1.7, 2.3), (2.3, 3.0), (3.0, 4.0),
      (4.0, 6.0), (6.0, 10.0)]
NROWS = [24, 24, 25, 23, 23, 23, 21, 25, 24, 24, 14]
for t, ((c0, c1), n) in enumerate(zip(J1, NROWS)):
    cols = [round(c0 + (c1 - c0) * k / 5, 4) for k in range(6)]
    top, p = (6.0, 1) if t == 10 else (10.0, 2)
    rows = [round(top * (k / (n - 1)) ** p, 4) for k in range(n)]
    r0 = min(rows[1], cols[1]) / 2
    write('J1_%d.bts' % (t + 1), cols, rows,
          lambda x, y: m_point(x, y) if x or y else (1 + NU) * kelvin(r0)[0] / (4 * math.pi))

print('8*sqrt(Ks*D)*w/P at a point force:', -8 * kelvin(1e-9)[1] / (2 * math.pi))
for c in (0.01, 0.1):
    print('circle c=%g: 1000M/P %.3f, Westergaard %.3f' % (c, 1000 * (1 + NU) * kelvin(c)[2] / (2 * math.pi * c),
          1000 * (1 + NU) / (4 * math.pi) * (math.log(2 / c) + 0.5 - 0.5772156649)))
print('square 0.1x0.1: 1000M/P %.3f (equal-area circle by Westergaard %.3f)' % (1000 * m_rect(0.1, 0.1),
      1000 * (1 + NU) / (4 * math.pi) * (math.log(2 / (0.1 / math.sqrt(math.pi))) + 0.5 - 0.5772156649)))
