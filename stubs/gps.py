#!/usr/bin/env python3
"""Stand-in for a GPS receiver on a serial port (a pseudo-terminal linked as LINK).

Writes $GPGGA, $GPRMC, $GPGSA and $GPGSV sentences with their checksums once a second, one
track point a second, from a track file of lines `hhmmss lat lon speed_knots course fix sats alt`
(fix 0: no fix; a line `silent`: the receiver sends nothing that second; the track repeats).
Usage: gps.py LINK TRACK
"""
import os
import sys
import time

from serialpty import open_line


def sentence(body):
    check = 0
    for c in body:
        check ^= ord(c)
    return '$%s*%02X\r\n' % (body, check)


def nmea_angle(value, width):
    degrees = int(abs(value))
    return '%0*d%07.4f' % (width, degrees, (abs(value) - degrees) * 60)


def sentences(point):
    hhmmss, lat, lon, speed, course, fix, sats, alt = point.split()
    lat, lon, fix, sats = float(lat), float(lon), int(fix), int(sats)
    ns, ew = ('N' if lat >= 0 else 'S'), ('E' if lon >= 0 else 'W')
    used = ','.join(['%02d' % (n + 1) for n in range(min(sats, 12))] + [''] * (12 - min(sats, 12)))
    if fix:
        gga = 'GPGGA,%s.00,%s,%s,%s,%s,1,%02d,1.20,%s,M,47.0,M,,' % (hhmmss, nmea_angle(lat, 2), ns, nmea_angle(lon, 3), ew, sats, alt)
        rmc = 'GPRMC,%s.00,A,%s,%s,%s,%s,%s,%s,%s,,,A' % (hhmmss, nmea_angle(lat, 2), ns, nmea_angle(lon, 3), ew, speed, course, time.strftime('%d%m%y', time.gmtime()))
        gsa = 'GPGSA,A,%d,%s,2.10,1.20,1.70' % (3 if sats > 3 else 2, used)
    else:
        gga = 'GPGGA,%s.00,,,,,0,00,99.99,,,,,,' % hhmmss
        rmc = 'GPRMC,%s.00,V,,,,,,,%s,,,N' % (hhmmss, time.strftime('%d%m%y', time.gmtime()))
        gsa = 'GPGSA,A,1,,,,,,,,,,,,,99.99,99.99,99.99'
    in_view = max(sats, 4)
    gsv = 'GPGSV,1,1,%02d,%s' % (in_view, ','.join('%02d,%02d,%03d,%s' % (n + 1, 20 + 10 * n, 90 * n, '40' if n < sats else '') for n in range(4)))
    return ''.join(sentence(s) for s in (gga, rmc, gsa, gsv))


def main(link, track):
    points = [l for l in open(track).read().splitlines() if l.strip() and not l.startswith('#')]
    controller, _ = open_line(link)
    os.set_blocking(controller, False)
    n = 0
    while True:
        point = points[n % len(points)]
        try:
            if point != 'silent':
                os.write(controller, sentences(point).encode())
        except BlockingIOError:
            pass  # nobody reads the port: the receiver's output is lost, as on a real line
        n += 1
        time.sleep(1)


if __name__ == '__main__':
    main(*sys.argv[1:3])
