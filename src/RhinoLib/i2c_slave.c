#include "main.h"
#include <avr/interrupt.h>
#include <util/twi.h>
#include "i2c_slave.h"

#define BUFFER_SIZE 16
#define TWCR_ACK ((1 << TWEN) | (1 << TWIE) | (1 << TWINT) | (1 << TWEA))

static volatile unsigned char buffer[BUFFER_SIZE];
static volatile unsigned char length, index_, busy, received;

/* The address must be even: bit 0 is the read/write bit. */
void I2C_SLAVE_INIT(unsigned char address)
{
	TWAR = address & 0xFE;
	TWCR = (1 << TWEN);
	busy = 0;
	sei();
}

unsigned char I2C_TRANSRECEIVER_BUSY(void)
{
	return busy;
}

/* Data the master will read next. */
void I2C_START_TRANSRECEIVER_WITH_DATA(unsigned char *data, unsigned char len)
{
	unsigned char i;
	while (busy)
		;
	if (len > BUFFER_SIZE)
		len = BUFFER_SIZE;
	for (i = 0; i < len; i++)
		buffer[i] = data[i];
	length = len;
	received = 0;
	busy = 1;
	TWCR = TWCR_ACK;
}

void I2C_START_TRANSRECEIVER(void)
{
	while (busy)
		;
	received = 0;
	busy = 1;
	TWCR = TWCR_ACK;
}

/* Waits for the master's data and copies up to len bytes; returns how many came. */
unsigned char I2C_GET_DATA_FROM_TRANSRECEIVER(unsigned char *data, unsigned char len)
{
	unsigned char i;
	while (busy)
		;
	if (len > received)
		len = received;
	for (i = 0; i < len; i++)
		data[i] = buffer[i];
	return len;
}

ISR(TWI_vect)
{
	switch (TW_STATUS) {
	case TW_ST_SLA_ACK:
		index_ = 0;
		/* fall through */
	case TW_ST_DATA_ACK:
		TWDR = index_ < length ? buffer[index_] : 0xFF;
		index_++;
		TWCR = TWCR_ACK;
		break;
	case TW_SR_SLA_ACK:
	case TW_SR_GCALL_ACK:
		index_ = 0;
		TWCR = TWCR_ACK;
		break;
	case TW_SR_DATA_ACK:
	case TW_SR_GCALL_DATA_ACK:
		if (index_ < BUFFER_SIZE)
			buffer[index_++] = TWDR;
		received = index_;
		TWCR = TWCR_ACK;
		break;
	case TW_SR_STOP:
	case TW_ST_DATA_NACK:
	case TW_ST_LAST_DATA:
		busy = 0;
		TWCR = (1 << TWEN);
		break;
	default:
		TWCR = (1 << TWEN) | (1 << TWINT) | (1 << TWSTO);
		busy = 0;
	}
}
