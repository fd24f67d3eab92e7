#!/usr/bin/env python3
"""Stand-in for the card payment gateway that 003's ePaymentLog.Requesting posts to.

A plain HTTP server on a loopback port. It takes the gateway's form fields (x_login, x_tran_key,
x_type, x_amount, x_card_num/x_exp_date or x_track1/x_track2, x_trans_id, x_delim_char, ...)
and answers in the gateway's delimited reply format, computed from the request:
  - charges (AUTH_CAPTURE, AUTH_ONLY, CAPTURE_ONLY) are approved when the card number passes its
    check digit, the card has not expired and the amount is positive;
  - voids, captures of an authorization (PRIOR_AUTH_CAPTURE, the settlement) and refunds (CREDIT)
    must name a transaction this server approved and still open, within its amount.
An approved charge or refund gets a new transaction ID; a void or capture answers with the ID it
names. Transactions are kept in memory.
Reply layout: with x_cpversion the card-present layout (version, code, reason code, reason text,
auth code, AVS, card code, trans ID, MD5 hash, user ref), else the 3.1 layout (40 fields).
Usage: gateway.py [port]   (default: $CARD_GATEWAY_PORT, else 8765)
"""
import hashlib
import os
import sys
import threading
import time
from datetime import date
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlparse

CHARGES = ("AUTH_CAPTURE", "AUTH_ONLY", "CAPTURE_ONLY")
REASONS = {
    1: "This transaction has been approved.",
    5: "A valid amount is required.",
    6: "The credit card number is invalid.",
    7: "The credit card expiration date is invalid.",
    8: "The credit card has expired.",
    13: "The merchant login ID or password is invalid or the account is inactive.",
    16: "The transaction cannot be found.",
    33: "x_trans_id can not be blank.",
    47: "The amount requested for settlement cannot be greater than the original amount authorized.",
    54: "The referenced transaction does not meet the criteria for issuing a credit.",
    55: "The sum of credits against the referenced transaction would exceed the original debit amount.",
    310: "This transaction has already been voided.",
    311: "This transaction has already been captured.",
}

transactions = {}  # trans ID -> dict(type, amount, card, voided, captured, credited)
lock = threading.Lock()
next_id = [int(time.time())]


def luhn_ok(number):
    if not number.isdigit() or not 13 <= len(number) <= 19:
        return False
    total = 0
    for i, ch in enumerate(reversed(number)):
        d = int(ch) * (2 if i % 2 else 1)
        total += d - 9 if d > 9 else d
    return total % 10 == 0


def card_from_request(f):
    """Card number and expiry (year, month) from x_card_num/x_exp_date or the track data."""
    number, exp = f.get("x_card_num", ""), f.get("x_exp_date", "")
    track1, track2 = f.get("x_track1", ""), f.get("x_track2", "")
    if not number and track1:  # %B<number>^<name>^YYMM...?
        parts = track1.lstrip("%").lstrip("Bb").split("^")
        if len(parts) >= 3:
            number, exp = parts[0], parts[2][2:4] + parts[2][:2]
    if not number and track2:  # ;<number>=YYMM...?
        parts = track2.lstrip(";").split("=")
        if len(parts) >= 2:
            number, exp = parts[0], parts[1][2:4] + parts[1][:2]
    return number.replace(" ", "").replace("-", ""), parse_expiry(exp)


def parse_expiry(text):
    """MMYY, MM/YY, MM-YY, MMYYYY, MM/YYYY or YYYY-MM; None when unreadable."""
    digits = "".join(c for c in text if c.isdigit())
    try:
        if len(text) == 7 and text[4] == "-":
            year, month = int(text[:4]), int(text[5:])
        elif len(digits) == 4:
            month, year = int(digits[:2]), 2000 + int(digits[2:])
        elif len(digits) == 6:
            month, year = int(digits[:2]), int(digits[2:])
        else:
            return None
    except ValueError:
        return None
    return (year, month) if 1 <= month <= 12 else None


def parse_amount(text):
    try:
        return round(float(text), 2)
    except ValueError:
        return None


def decide(f):
    """Returns (response code, reason code, trans ID, auth code) for one request."""
    if not f.get("x_login") or not f.get("x_tran_key"):
        return 3, 13, "0", ""
    kind = f.get("x_type", "AUTH_CAPTURE").upper()
    amount = parse_amount(f.get("x_amount", ""))
    if kind in CHARGES:
        number, exp = card_from_request(f)
        if amount is None or amount <= 0:
            return 3, 5, "0", ""
        if not luhn_ok(number):
            return 2, 6, "0", ""
        if exp is None:
            return 2, 7, "0", ""
        today = date.today()
        if exp < (today.year, today.month):
            return 2, 8, "0", ""
        record = dict(type=kind, amount=amount, card=number[-4:], voided=False, captured=False, credited=0.0)
        return approve(record)
    ref = f.get("x_trans_id") or f.get("x_ref_trans_id", "")
    if not ref:
        return 3, 33, "0", ""
    with lock:
        orig = transactions.get(ref)
    if orig is None:
        return 3, 16, "0", ""
    if orig["voided"]:
        return 3, 310, "0", ""
    # A void or a capture keeps the ID of the transaction it acts on.
    if kind == "VOID":
        orig["voided"] = True
        return 1, 1, ref, auth_code(ref)
    if amount is None or amount <= 0:
        return 3, 5, "0", ""
    if kind == "PRIOR_AUTH_CAPTURE":
        if orig["type"] != "AUTH_ONLY":
            return 3, 16, "0", ""
        if orig["captured"]:
            return 3, 311, "0", ""
        if amount > orig["amount"]:
            return 3, 47, "0", ""
        orig["captured"], orig["amount"] = True, amount
        return 1, 1, ref, auth_code(ref)
    if kind == "CREDIT":
        card = f.get("x_card_num", "")
        if orig["type"] == "AUTH_ONLY" and not orig["captured"] or card and card[-4:] != orig["card"]:
            return 3, 54, "0", ""
        if orig["credited"] + amount > orig["amount"]:
            return 3, 55, "0", ""
        orig["credited"] += amount
        return approve(dict(type=kind, amount=amount, card=orig["card"], voided=False, captured=False, credited=0.0))
    return 3, 16, "0", ""


def approve(record):
    with lock:
        next_id[0] += 1
        trans_id = str(next_id[0])
        transactions[trans_id] = record
    return 1, 1, trans_id, auth_code(trans_id)


def auth_code(trans_id):
    return hashlib.sha1(trans_id.encode()).hexdigest()[:6].upper()


def reply(f):
    code, reason, trans_id, auth = decide(f)
    text = REASONS[reason]
    md5 = hashlib.md5((f.get("x_login", "") + trans_id + f.get("x_amount", "")).encode()).hexdigest().upper()
    if f.get("x_cpversion"):
        fields = [f["x_cpversion"], str(code), str(reason), text, auth, "P", "", trans_id, md5, f.get("x_user_ref", "")]
    else:
        echo = ["x_invoice_num", "x_description", "x_amount", "x_method", "x_type", "x_cust_id", "x_first_name",
                "x_last_name", "x_company", "x_address", "x_city", "x_state", "x_zip", "x_country", "x_phone",
                "x_fax", "x_email", "x_ship_to_first_name", "x_ship_to_last_name", "x_ship_to_company",
                "x_ship_to_address", "x_ship_to_city", "x_ship_to_state", "x_ship_to_zip", "x_ship_to_country",
                "x_tax", "x_duty", "x_freight", "x_tax_exempt", "x_po_num"]
        values = [f.get(name, "") for name in echo]
        values[3] = values[3] or "CC"
        values[4] = values[4] or "auth_capture"
        fields = [str(code), "1", str(reason), text, auth, "P", trans_id] + values + [md5, "", ""]
    encap = f.get("x_encap_char", "")
    return f.get("x_delim_char", ",")[:1].join(encap + v + encap for v in fields)


class Handler(BaseHTTPRequestHandler):
    def answer(self, query):
        fields = {k: v[0] for k, v in parse_qs(query, keep_blank_values=True).items()}
        body = reply(fields).encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_POST(self):
        length = int(self.headers.get("Content-Length") or 0)
        self.answer(self.rfile.read(length).decode("utf-8", "replace"))

    def do_GET(self):
        self.answer(urlparse(self.path).query)


if __name__ == "__main__":
    port = int(sys.argv[1] if len(sys.argv) > 1 else os.environ.get("CARD_GATEWAY_PORT", "8765"))
    ThreadingHTTPServer(("127.0.0.1", port), Handler).serve_forever()
