/* I2C (TWI) master on SCL (PC0) and SDA (PC1) at 100 kHz. Addresses are 8-bit: address + READ or WRITE. */
#define READ 1
#define WRITE 0
void I2C_INIT(void);
void I2C_STOP(void);
unsigned char I2C_START(unsigned char address);
unsigned char I2C_REP_START(unsigned char address);
void I2C_START_WAIT(unsigned char address);
unsigned char I2C_WRITE(unsigned char data);
unsigned char I2C_READACK(void);
unsigned char I2C_READNAK(void);
