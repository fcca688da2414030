#!/usr/bin/env python3
"""Stand-in for a phone or GSM modem on a serial port (a pseudo-terminal linked as LINK).

Echoes each command line as a modem does and answers the AT commands PELRILIO sends from its own
state, read from a scenario file:
  vendor NAME / model NAME / version TEXT / battery PERCENT / pin DIGITS (optional)
  operator MCCMNC
  cell SECONDS LAC_HEX CID_HEX RSSI(0-31, 99 unknown) REG(0 none, 1 home, 5 roaming) [EAST NORTH]
  neighbour MCC MNC LAC_HEX CID_HEX CHANNEL LEVEL_DBM
The serving cell is the last `cell` line whose SECONDS have passed since the start. With cell
broadcast switched on (AT+CSCB=1) the answer to each poll is followed by a +CBM message for the
serving cell: the Gauss-Krueger easting and northing in tens of metres (six digits each), 7-bit
packed. Neighbours answer AT^SMONC (seven blocks) and AT*E2EMM=1 (a report with "Neighbor Cells").
Usage: phone.py LINK SCENARIO
"""
import os
import re
import select
import sys
import time

from serialpty import open_line


class Phone:
    def __init__(self, scenario):
        self.info = {}
        self.cells = []
        self.neighbours = []
        self.broadcast = False
        for line in open(scenario).read().splitlines():
            if not line.strip() or line.startswith('#'):
                continue
            key, _, value = line.partition(' ')
            if key == 'cell':
                self.cells.append((value.split() + ['', ''])[:7])
            elif key == 'neighbour':
                self.neighbours.append(value.split())
            else:
                self.info[key] = value.strip()
        self.operator = self.info.get('operator', '26202')
        self.unlocked = 'pin' not in self.info
        self.manual = False
        self.start = time.time()

    def cell(self):
        due = [c for c in self.cells if float(c[0]) <= time.time() - self.start]
        seconds, lac, cid, rssi, reg, east, north = (due or self.cells)[-1]
        if not self.unlocked:
            reg = '0'
        elif self.manual:
            reg = '1'
        return lac, cid, rssi, reg

    def cbm(self):
        """A +CBM message (PDU) carrying the serving cell's Gauss-Krueger position, or ''."""
        due = [c for c in self.cells if float(c[0]) <= time.time() - self.start]
        east, north = (due or self.cells)[-1][5:7]
        if not (self.broadcast and east and north):
            return ''
        text = '%06d%06d' % (int(east), int(north)) + '\r' * 81
        value = bits = 0
        octets = bytearray()
        for c in text:  # GSM 7-bit packing: septets fill the octets from their low bits up
            value |= ord(c) << bits
            bits += 7
            while bits >= 8:
                octets.append(value & 0xFF)
                value, bits = value >> 8, bits - 8
        octets.append(value & 0xFF)
        pdu = '001000DD000C' + octets[:82].hex().upper()
        return '\r\n+CBM: 88\r\n%s\r\n' % pdu

    def smonc(self):
        blocks = ['%s,%s,%s,%s,32,%s,%d,20,20' % (n[0], n[1], n[2], n[3], n[4], int(n[5]) + 110) for n in self.neighbours[:7]]
        blocks += ['000,00,0000,0000,00,0,0,-,-'] * (7 - len(blocks))
        return '^SMONC: ' + ','.join(blocks)

    def answer(self, command):
        """The lines a modem sends after echoing one AT command (without the final OK/ERROR)."""
        lac, cid, rssi, reg = self.cell()
        if reg in ('1', '5'):
            creg = '+CREG: 2,%s,"%s","%s"' % (reg, lac, cid)
        else:
            creg = '+CREG: 2,%s,"0000","0000"' % reg
        simple = {
            'CREG?': creg, 'CSQ': '+CSQ: %s,99' % rssi, 'CBC': '+CBC: 0,%s' % self.info.get('battery', '80'),
            'CGMI': self.info.get('vendor', ''), 'GMI': self.info.get('vendor', ''),
            'CGMM': self.info.get('model', ''), 'GMM': self.info.get('model', ''),
            'CGMR': self.info.get('version', ''), 'GMR': self.info.get('version', ''),
            'COPS?': '+COPS: %d,2,"%s"' % (1 if self.manual else 0, self.operator) if reg in ('1', '5') else '+COPS: 0',
            'CPIN?': '+CPIN: READY' if self.unlocked else '+CPIN: SIM PIN',
            'CIND?': '+CIND: 5,%d,1,0,0,0,0' % min(5, int(rssi) // 6 if rssi != '99' else 0),
        }
        lines = []
        for part in command[2:].split(';'):
            part = part.lstrip('+').strip()
            if part in simple:
                lines += [simple[part]] if simple[part] else []
            elif part.startswith('CPIN='):
                if part[5:].strip('"') != self.info.get('pin'):
                    return lines, 'ERROR'
                self.unlocked = True
            elif part == '^SMONC':
                lines.append(self.smonc())
            elif part == '*E2EMM=1':
                lines += ['*E2EMM: Serving Cell', 'Neighbor Cells'] + ['%s,%s,%s,%s,32,%s,%s' % tuple(n) for n in self.neighbours]
            elif part.startswith('CSCB='):
                self.broadcast = part.startswith('CSCB=1')
            elif part.startswith('COPS=1,2,'):
                self.operator = part[9:].strip('"')
                self.manual = True
            elif not re.match(r'(CREG=\d|COPS=3,2|CNMI=.*)$', part) and part:
                return lines, 'ERROR'
        return lines, 'OK'


def main(link, scenario):
    phone = Phone(scenario)
    controller, _ = open_line(link)
    pending = b''
    while True:
        select.select([controller], [], [])
        pending += os.read(controller, 4096)
        while b'\r' in pending:
            line, _, pending = pending.partition(b'\r')
            command = line.decode('ascii', 'replace').strip()
            if not command.upper().startswith('AT'):
                continue
            lines, status = phone.answer(command)
            reply = command + '\r' + ''.join('\r\n%s\r\n' % l for l in lines) + '\r\n%s\r\n' % status
            if command.upper().startswith('AT+CREG=2;+CREG?'):
                reply += phone.cbm()
            os.write(controller, reply.encode())


if __name__ == '__main__':
    main(*sys.argv[1:3])
